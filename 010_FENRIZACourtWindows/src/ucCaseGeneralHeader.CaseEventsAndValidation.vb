Imports FENRIZA.DradaNo.FENRIZAClassAssigner


Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo
Imports CourtConstants
Imports FENRIZALib.Conversion

Partial Public Class ucCaseGeneralHeader
    Inherits FENRIZABaseSingleUC
    Implements IGeneralHeader

    ''' <summary>
    ''' This function handles telling the user that they cannot delete the case file date
    ''' If the case file date was lost for some reason, it should be restored
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _case_CaseOpenDateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _case.CaseOpenDateChanged

        ' Skipped while loading and for deleted cases, so that neither state triggers the
        ' blank-date prompts or the charge update below.
        If (_loading OrElse _case.CaseStatus = "DELETED") Then
            Exit Sub
        End If

        'The user tried to set the date to an empty date.  
        'If their original date was not empty, then reset to the original time, 
        'otherwise they must set it on purpose to an empty date

        If Not CaseObject Is Nothing AndAlso CaseObject.CaseOpenDate = Date.MinValue Then
            ' With no earlier date to go back to, the blank value stays on the case and the
            ' user is only asked to enter one.
            If CaseObject.PreviousCaseOpenDate = Date.MinValue Then
                MessageBox.Show("Case File Date cannot be left blank.  Please enter the case file date.", "Enter Case File Date", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Else
                MessageBox.Show("Case File Date cannot be left blank.  Reverting back to the original case file date.", "Reverting Case File Date", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                ' Restores the case value first and then pushes it back into the date box, so
                ' the control and CaseObject agree again.
                CaseObject.CaseOpenDate = CaseObject.PreviousCaseOpenDate
                Me.pdbFileDate.Invalidate()
                Me.pdbFileDate.Value = CaseObject.CaseOpenDate
                Me.pdbFileDate.Refresh()
                Me.pdbFileDate.Validate()
            End If

        End If

        ' This runs after every change that gets past the first check. That includes right
        ' after a revert, and also when the date stays blank because there is no earlier date
        ' to restore.
        _case.UpdateCaseChargesArrestDateToCaseOpenDate()

    End Sub


    ''' <summary>
    '''     Handles logic for Elect Driving School lookup
    '''     If user has already paid, do not change. You will have to modify payment to have the fine distribution changed
    ''' </summary>
    ''' <param name="sender"> </param>
    ''' <param name="e"> </param>
    ''' <remarks>
    ''' 
    ''' v. 2.5.5.0:  Fine disbursements will no longer be applied unless the case has not be paid yet so handling correct notification to user.
    '''              Electing school for a case that has already been paid will not update the Disposition information.  
    '''              The original receipt posted for the case must be first modified and then post in order for the Disposition information 
    '''              to update correctly.
    ''' 
    ''' </remarks>
    Private Sub _case_SchoolElectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _case.SchoolElectionChanged

        ' With SilentSchoolElect set, the election stands with no checks, prompts or
        ' overrides.
        If _case.SilentSchoolElect Then
            Exit Sub
        End If

        ' sElection is Nothing when the code has no lookup match. Every prompt below first
        ' tests that it exists and has the key schoolelect.
        Dim sElection As cLookup = Globals.Lookups.GetByCode(_case.SchoolElection, "SchoolElection")

        If Not _case.CanElectDrivingSchool(False) OrElse _case.ElectedSchoolInLastYear Then
            'If they already paid, then the payment adjustments all ready should have been applied and disbursed, 
            '  so they will need to adjust things manually
            If (Not sElection Is Nothing) AndAlso (sElection.LookupKey = "schoolelect") Then
                ' Not being allowed to elect takes precedence over the last-year check, and
                ' that case cannot be overridden.
                If (_case.CanElectDrivingSchool(False) = False) Then
                    MessageBox.Show("School election is not available on this case.", "Cannot Elect School", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    _case.SchoolElection = String.Empty
                    Exit Sub
                ElseIf _case.ElectedSchoolInLastYear Then
                    'School was elected in the last year
                    'How can this situation be handled automatically?
                    Dim result As DialogResult = MessageBox.Show("School was elected within the last year.  Are you sure you want to elect school?", "School Elected Within Last Year", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If result = DialogResult.Yes Then
                        ' Answering Yes is not enough on its own: the election is kept only if
                        ' the override dialog returns OK.
                        Using fOverride As New frmOverride(_case.ToBaseItem(), "Allow school election multiple times within same year")
                            If fOverride.ShowDialog() <> Global.System.Windows.Forms.DialogResult.OK Then
                                'Dont' save!!!
                                _case.SchoolElection = String.Empty
                                Exit Sub
                            End If
                        End Using

                    Else
                        _case.SchoolElection = String.Empty
                        Exit Sub
                    End If
                ElseIf _case.TotalAssessedAmountOutstanding = 0 AndAlso _case.TotalAssessedAmountPaid > 0 Then
                    'Fine disbursements will no longer be automatically updated due to the ease that it was
                    'to get into the fine disbursement older amounts and cause the totals to go negative or be paid in full
                    MessageBox.Show("This case has already been paid so the fine disbursement changes were not applied and disposition information was not updated." + Environment.NewLine + "To apply changes to the fine disbursement the original receipt must be modified before electing school then reposted." + Environment.NewLine + "If the original receipt is not modified the disposition will need to be manually changed to reflect school election.", "Changes to Fine Disbursements Not Applied", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        Else
            'Handle case where the School has already been 
            'elected but the file date is upadte to today 

            'OK, user doesn't elect this school but we run the script to disburse money, so we need to prompt user what's going on 
            If (_case.TotalAssessedAmountOutstanding = 0 AndAlso _case.TotalAssessedAmountPaid > 0) AndAlso (Not sElection Is Nothing) AndAlso (sElection.LookupKey = "schoolelect") Then

                ' A fully paid case is one with nothing outstanding and something paid. A case
                ' with nothing assessed and nothing paid gets no message.
                MessageBox.Show("This case has already been paid so the fine disbursement changes were not applied and disposition information was not updated." + Environment.NewLine + "To apply changes to the fine disbursement the original receipt must be modified before electing school then reposted." + Environment.NewLine + "If the original receipt is not modified the disposition will need to be manually changed to reflect school election.", "Changes to Fine Disbursements Not Applied", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

        End If
    End Sub

    Private Sub ptgdbClosedDate_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ptgdbClosedDate.Validating
        Dim dateValue As Date = Date.MinValue
        ' If the sender is not a date box, dateValue stays MinValue and is treated as a
        ' cleared date.
        Try
            dateValue = CType(sender, FENRIZADateBox).Value
        Catch ex As Exception

        End Try

        ' Rights are checked only when an existing close date is actually being changed. A
        ' first entry or an unchanged value goes straight to the future-date check.
        If CaseObject.CaseCloseDate = Date.MinValue OrElse dateValue = CaseObject.CaseCloseDate OrElse CheckRights(CaseObject.ToBaseItem, "Change Case Closed Date", "ChangeCloseDate") Then
            ' Only the date parts are compared, and against the database clock rather than the
            ' local one. A value later today is allowed; tomorrow is not.
            If dateValue.Date > Database.GetCurrentDateTime.Date Then
                MessageBox.Show("Cannot set this date to a future date", "Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Information)
                DirectCast(sender, FENRIZADateBox).Value = CaseObject.CaseCloseDate
                e.Cancel = True
            Else
                ' A cleared value (MinValue) passes the future check, so clearing is allowed
                ' whenever the rights test passes.
                CaseObject.CaseCloseDate = dateValue
            End If
        Else
            ' Cancelling keeps focus in the box, and the stored close date is written back
            ' over the rejected entry.
            e.Cancel = True
            DirectCast(sender, FENRIZADateBox).Value = CaseObject.CaseCloseDate
        End If

    End Sub

    Public Overrides Sub Refresh() Implements IGeneralHeader.Refresh
        MyBase.Refresh()

        SuspendLayout()

        ' Cases with CaseID 0 are left as they are. Note that SuspendLayout has already been
        ' called by this point.
        If Not CaseObject Is Nothing AndAlso CaseObject.CaseID <> 0 Then
            ' For example, 1234.5 is shown as 1,234.50.
            lblBalance2.Text = Format(CaseObject.CaseFees.TotalEffectiveAmountOutstanding, "##,##0.00")

            SetAlertText()

            lblArrestingCase.Text = CaseObject.ArrestingCaseNumber.Trim

            ' Jurisdiction can only be edited when the court type does not supply a default
            ' jurisdiction.
            pttJurisdiction.Enabled = (Not Me.ReadOnly) AndAlso (CaseObject.CourtType Is Nothing OrElse CaseObject.CourtType.DefaultJurisdictionID = 0)


            ' mbloading is raised only while the checkbox is set from the case data, and is
            ' cleared before the collection text is updated.
            mbloading = True
            chkSentToCollection.Checked = CaseObject.SentToCollectionDate <> Date.MinValue
            'Adjust visibility of components on the screen

            SetComponentsVisibility()

            mbloading = False
            SetTextOnChkSentToCollections()
        End If
        ResumeLayout()


    End Sub

    Private Sub SetComponentsVisibility()

        'Init for School informations
        Dim canElectSchool As Boolean = (Not CaseObject.CourtType Is Nothing AndAlso CaseObject.CourtType.AllowSchoolElection)
        Dim hasElectedSchool As Boolean

        If Not CaseObject.CanElectDrivingSchool(False) Then
            hasElectedSchool = (CaseObject.SchoolElection <> String.Empty)
        Else
            hasElectedSchool = True
        End If


        If canElectSchool Then

            SchoolElectPanel.Visible = True
            pttSchoolElect.Visible = True
            ptlSchoolElect.Visible = True
            lblSchoolElectLabel.Visible = True
            LastAttendedSchoolPanel.Visible = True
            lblLastAttendedTrafficSchool.Visible = True

            ' This branch never disables pttSchoolElect, so the lookup keeps whatever Enabled
            ' state it already had.
            If CaseObject.ElectedSchoolInLastYear AndAlso CaseObject.SchoolElection = String.Empty Then
                'Add Last Attendeded Traffic School Date label
                lblLastAttendedTrafficSchool.Text = String.Format("Last Attended School {0}", CaseObject.DateLastElectedTrafficSchool().ToShortDateString)
            Else
                pttSchoolElect.Enabled = True
                lblLastAttendedTrafficSchool.Text = String.Empty
            End If

        Else

            pttSchoolElect.Visible = False
            ptlSchoolElect.Visible = False
            lblSchoolElectLabel.Visible = False
            SchoolElectPanel.Visible = False
            lblLastAttendedTrafficSchool.Visible = False
            lblLastAttendedTrafficSchool.Text = String.Empty
            LastAttendedSchoolPanel.Visible = False

        End If

        ' WEAPONS LICENSE
        Dim allowGetLicenseNumberCode As Boolean = Rights.OnlyCanAccess("AllowWeaponsLicenseGetLicenseNumber")
        Dim allowPrintSubmissionCode As Boolean = Rights.OnlyCanAccess("AllowWeaponsLicensePrintSubmission")
        Dim allowReprintSubmissionCode As Boolean = Rights.OnlyCanAccess("AllowWeaponsLicenseReprintSubmission")

        ' The weapons license section shows if any one of the three rights is held. The print
        ' and reprint panels are only ever disabled here, never enabled.
        If allowGetLicenseNumberCode Or allowPrintSubmissionCode Or allowReprintSubmissionCode Then

            If allowGetLicenseNumberCode Then
                pnlGetLicenseNumber.Enabled = True
            Else
                pnlGetLicenseNumber.Enabled = False
            End If

            If Not allowPrintSubmissionCode Then
                pnlPrintLicense.Enabled = False
            End If

            If Not allowReprintSubmissionCode Then
                pnlReprintLicense.Enabled = False
            End If


            ' A UCN that is already a valid license number disables getting a number, even for
            ' users who have that right.
            If CaseObject.IsUCNValidWeaponsLicenseNumber Then
                pnlGetLicenseNumber.Enabled = False
                lblLicenseNumber.Text = CaseObject.UniformCaseNumber
            Else
                lblLicenseNumber.Text = "No license #"
            End If

        Else

            pnlGetLicenseNumber.Visible = False
            lblLicenseNumber.Visible = False
            pnlPrintLicense.Visible = False
            pnlReprintLicense.Visible = False

        End If

        If Not CaseObject Is Nothing AndAlso CaseObject.CaseTypeID > 0 AndAlso CaseObject.CaseType IsNot Nothing AndAlso Not String.IsNullOrEmpty(CaseObject.CaseType.CaseTypeDescription) Then
            If Settings.CaseTypeCodeAndDescriptionInGeneralScreen Then
                pttCaseType.Text = $"{CaseObject.CaseType.CaseType}-{CaseObject.CaseType.CaseTypeDescription}"
            Else
                pttCaseType.Text = CaseObject.CaseType.CaseTypeDescription
            End If
        Else
            pttCaseType.Text = String.Empty
            ' The case type panel is hidden here and is not shown again by this method.
            CaseTypePanel.Visible = False
        End If

    End Sub

    Private Sub ucCaseGeneralHeader_ClassValueChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Handles Me.ClassValueChanged

        Dim changedPropName As String = e.PropertyName
        Select Case changedPropName
            Case "AgencyID"
                Dim agency As cPartyAgency = Globals.PartyAgencies(CaseObject.AgencyID)
                If Not agency Is Nothing Then
                    pttJurisdiction.DisplayClassObject = agency.Jurisdictions
                Else
                    pttJurisdiction.DisplayClassObject = Globals.Jurisdictions
                End If
            Case "ReOpenDate", "CaseCloseDate", "ReOpenCloseDate"

            Case "SentToCollectionDate"
                SetTextOnChkSentToCollections()
        End Select

    End Sub


    Private Sub HandlerParentCasePropertyChanged(ByVal sendear As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles _case.PropertyChanged
        Dim propertyName As String = e.PropertyName
        Select Case propertyName
            Case "CaseReopenCustom"
                ' The reopen is synced into the case first, so that ReloadAll reads the synced
                ' values.
                _case.SyncReopenWithCase()
                fenriZaClassAssigner1.ReloadAll()
        End Select

    End Sub

    Private Sub btnManageReopens_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManageReopens.Click
        RaiseEvent ManageReopens(CaseObject, EventArgs.Empty)
    End Sub
    ''' <summary>
    ''' Handles setting data 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub fenriZaClassAssigner1_LookupRequested(sender As Object, e As LookupRequestedEventArgs) Handles fenriZaClassAssigner1.LookupRequested
        Dim agency As cPartyAgency = Globals.PartyAgencies(CaseObject.AgencyID)
        If e.Classinfo.FieldName = "JurisdictionID" Then
            If Not agency Is Nothing Then
                e.LookupForm.DataSource = agency.Jurisdictions
                e.LookupForm.Text = "Possible Jurisdictions for " & agency.DisplayName
            End If
        End If

    End Sub

    ''' <summary>
    ''' This function updates the case property if the user changes the text 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkSpeedyTrial_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkSpeedyTrial.CheckedChanged
        If chkSpeedyTrial.Checked Then
            chkSpeedyTrial.ForeColor = Colors.SpeedyTrialActive
        Else
            chkSpeedyTrial.ForeColor = SystemColors.ControlText
        End If

        If CaseObject Is Nothing = False Then
            CaseObject.WaiveSpeedyTrial = chkSpeedyTrial.Checked
        End If
    End Sub

    Private Sub fenrizaReopenDate_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles fenrizaReopenDate.Validating
        If CaseObject IsNot Nothing Then
            ' Once a reopen date is stored it cannot be blanked; the reopen has to be deleted
            ' instead. Blank to blank falls through and is stored unchanged.
            If fenrizaReopenDate.Value = Date.MinValue And CaseObject.ReOpenDate <> Date.MinValue Then
                'The Date Box is blank and the old date box was filled in
                Dim msg As String = "This date cannot be removed.  Please delete the reopen instead."
                MessageBox.Show(msg, "Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                e.Cancel = True
                fenrizaReopenDate.Value = CaseObject.ReOpenDate
            Else
                CaseObject.ReOpenDate = fenrizaReopenDate.Value
                RaiseEvent ReopenDateChanged(fenrizaReopenDate, e)
            End If
        End If
    End Sub


    Private Sub ptgdbReopenedCloseDate_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ptgdbReopenedCloseDate.Validating
        If CaseObject IsNot Nothing Then
            ' Unlike the reopen date, the reopen close date is stored without checks and may
            ' be cleared.
            CaseObject.ReOpenCloseDate = ptgdbReopenedCloseDate.Value
            RaiseEvent ReopenCloseDateChanged(ptgdbReopenedCloseDate, e)
        End If
    End Sub

#Region "Weapons License Code"


    Private Sub SelectDivision(ByRef tcase As cCase)
        Using fsearch As New frmLookup("", Nothing)
            Dim colDivision As cDivisions = Nothing
            ' Divisions are taken from the judge first, then the court type, then the case
            ' type. If none of them has divisions, no dialog is shown.
            If tcase.JudgeID > 0 AndAlso tcase.Judge IsNot Nothing AndAlso DirectCast(tcase.Judge, cPartyJudge).Divisions.Count > 0 Then
                colDivision = DirectCast(tcase.Judge, cPartyJudge).Divisions
            ElseIf tcase.CourtType IsNot Nothing AndAlso tcase.CourtType.Divisions.Count > 0 Then
                colDivision = tcase.CourtType.Divisions
            ElseIf (tcase.CaseType IsNot Nothing) AndAlso tcase.CaseType.Divisions.Count > 0 Then
                colDivision = tcase.CaseType.Divisions
            End If
            If colDivision IsNot Nothing Then
                fsearch.DataSource = colDivision
                Dim col As New FENRIZAColumnInfo("DivisionName")
                col.Caption = "Division"
                col.ShowOnSearch = False
                Dim col2 As New FENRIZAColumnInfo("DivisionID")
                col2.ShowOnSearch = False
                col2.Hidden = True
                fsearch.LookupControl.GridColumns.Add(col2)
                fsearch.LookupControl.GridColumns.Add(col)
                ' The hidden DivisionID column supplies the selected value, while only the
                ' name is visible.
                fsearch.LookupControl.ValueFieldName = "DivisionID"
                fsearch.LookupControl.ShowSearch = True
                If fsearch.ShowDialog() = Global.System.Windows.Forms.DialogResult.OK Then
                    ' DivisionID changes only on OK; cancelling leaves it as it was.
                    tcase.DivisionID = CIntFromObj(fsearch.SelectedValue)
                End If
            End If


        End Using
    End Sub
    ''' <summary>
    ''' Returns True only when the case reopens its judge assignment automatically, or when the
    ''' user picks an assignable judge who is active. Declining the prompt or cancelling the
    ''' search returns False.
    ''' </summary>
    Private Function ValidateJudgeActive() As Boolean
        Dim bOK As Boolean = False

        If _case IsNot Nothing Then
            If _case.AutoCaseReopenJudgeAssignment = False Then
                If MessageBox.Show("It is required when re-opening a case to assign an active judge with a correct division, either select a new judge or activate the current judge. Would you like to perform this action now?", "Re-Open Case", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation _
                    ) = DialogResult.Yes Then
                    Using fsearch As New frmSearchParty("", "JDG")
                        fsearch.AllowPartyCodeSelection = False
                        fsearch.Text = "Change Judge"
                        If fsearch.ShowDialog = DialogResult.OK Then
                            'If the party is assigned because of the recusal reason, then you cannot
                            'change the recusal reason anymore!  Can you?
                            'Look at Setting.CannotPartyRecusalReasonChange
                            '1-7-14 - add validation to cCase.CanAssignJudge to handle JudgeRecusalReason code and calls in SelectArrest from maybe a half dozen forms and in the assignjudges functions
                            '1-17-14 - Changed logic so that if judge is recused upon arrest simple reassign new judge without fooling user that they can do something here to change that.
                            'We decided you could not be selected for DL or OL cases if youre the citing officer as an arrest judge

                            If _case.CanAssignJudge(fsearch.Party.PartyID) Then
                                ' The judge is saved on the case only when the judge is active.
                                If fsearch.Party.Active Then
                                _case.JudgeID = fsearch.Party.PartyID
                                _case.Save()
                                ' Reuses an existing JDG case party if there is one; otherwise
                                ' a new JDG party is created and saved for this case.
                                If _case.CaseParties.GetByCasePartyType("JDG") IsNot Nothing Then
                                    _case.CaseParties.GetByCasePartyType("JDG").PartyID = fsearch.Party.PartyID

                                Else
                                    Dim partyJudge As cCaseParty = _case.CaseParties.CreateNew()
                                    partyJudge.CasePartyType = "JDG"
                                    partyJudge.PartyID = fsearch.Party.PartyID
                                    partyJudge.CaseID = _case.CaseID
                                    partyJudge.Save()
                                End If
                                ' The division lookup only opens when the case has no division
                                ' yet. An existing division is kept even though the judge has
                                ' changed.
                                If _case.DivisionID = 0 Then
                                    'automatically pick only division asssigned to judge or courttype
                                    Call SelectDivision(_case)
                                End If
                                    'Case was reopened and new judge selected and they have not paid yet to open case
                                    bOK = True
                                Else
                                    'Bad programmer coder!  You selected a judge that is not active and that is not a valid action!  Click for details
                                    MessageBox.Show("You selected a judge that is not active!", "Re-Open Case")
                                End If
                            Else
                                Call MessageBox.Show(_case.JudgeRecusalReason, "Cannot Select Judge", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If
                            ' Reached on every OK from the search, whether or not the judge
                            ' could be assigned.
                            Globals.CloseGlobalParty(fsearch.Party)
                        End If
                    End Using
                End If
            Else
                'This is for cases that are capable of automatically reopening the case judge assignment
                'Like Out of County Cases
                bOK = True
            End If
        End If

        Return bOK
    End Function
    Private Sub ReopenReason_Changed(sender As Object, e As EventArgs) Handles luReopenReason.SelectedValueChanged
        'NOTES:
        'No need to call refresh to have fields Enabled/Visible tweaked when 
        'ReopenReason changes change here from DradaNo automatically updates those flags
        If luReopenReason.SelectedIndex >= 0 AndAlso (Not _loading) AndAlso (Not _adjustingReopenReason) AndAlso (Not IsLoading) Then
            Dim LookupValue = luReopenReason.SelectedValue
            Dim OriginalLookupValue As String
            OriginalLookupValue = CaseObject.ToBaseItem.GetFieldOriginalValue("ReOpenReason").ToString
            ' Nothing happens unless at least one reopen is still unclosed. With more than
            ' one, the reason is put back to its stored value and the user is sent to manage
            ' the reopens. With exactly one, an active judge is required.
            If CaseObject.CaseReopens.UnclosedReopensCount > 0 Then
                If CaseObject.CaseReopens.UnclosedReopensCount > 1 Then
                    Try
                        ' While this flag is set, the handler ignores change events raised by
                        ' writing the original reason back. Finally clears it even if the
                        ' assignment throws.
                        _adjustingReopenReason = True
                        CaseObject.ReOpenReason = OriginalLookupValue
                    Finally
                        _adjustingReopenReason = False
                    End Try
                    RaiseEvent ManageReopens(CaseObject, EventArgs.Empty)
                Else
                    If Me.ValidateJudgeActive Then
                        RaiseEvent ReopenReasonLookupChanged(Me.luReopenReason, EventArgs.Empty)
                    Else
                        ' Any change event raised by this reset fails the SelectedIndex >= 0
                        ' check, so the reopen logic does not run a second time.
                        luReopenReason.SelectedIndex = -1
                    End If
                End If
            End If
            ' Runs whenever the guards pass, even when there are no unclosed reopens.
            Me.Refresh()
        End If

    End Sub
#End Region

    Private Sub Status_Changed(sender As Object, e As EventArgs) Handles luCaseStatus.SelectedValueChanged
        If Not _loading Then
            Dim OriginalLookupValue As String
            OriginalLookupValue = CaseObject.ToBaseItem.GetFieldOriginalValue("CaseStatus").ToString
            Dim LookupCode = luCaseStatus.SelectedCode
            ' Compares against the value stored on the record, not the previous selection, so
            ' several status changes in one edit still count as leaving CLOS.
            If OriginalLookupValue = "CLOS" AndAlso LookupCode = "OPEN" Then
                'Prevent the case close script from running
                _case.SettingClosedCaseBackToOpen = True
            End If
            ' The flag is set before this event is raised, so its handlers already see it.
            RaiseEvent CaseStatusLookupChanged(luCaseStatus, EventArgs.Empty)
            ' Reads the status from the case after the event has been raised, not from the
            ' lookup code that was selected.
            If OriginalLookupValue = "CLOS" AndAlso _case.CaseStatus = "REOP" Then
                'tell the user by setting the focus on the reopen box
                fenrizaReopenDate.Focus()
            End If
        End If
    End Sub
    Private Sub txtBookingNumber_Leave(sender As Object, e As EventArgs) Handles txtBookingNumber.Leave
        Dim content As String
        ' Without a county matching the configured OBTS code, no length limits are known, so
        ' the number is left as entered.
        Dim County As cCounty = Globals.Counties.GetByOBTSCode(Globals.Settings.CountyCode)
        If County Is Nothing Then
            Dim bldr As New Text.StringBuilder
            bldr.AppendLine(String.Format("Could not find tblSetting OBTS County Code '{0}' in tblCounty.", Globals.Settings.CountyCode))
            bldr.AppendLine("Booking number could not be validated.")
            MessageBox.Show(bldr.ToString, "Missing County", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim bmaxlength As Integer = County.BookingNumberLengthMax
        Dim bminlength As Integer = County.BookingNumberLengthMin
        ' A limit of zero or less counts as no limit, and when both limits are zero or less
        ' nothing is checked. An empty or all-blank entry is always accepted. Lengths are
        ' measured after trimming. For example, with min 8 and max 10, "1234567" (7) is
        ' rejected and " 12345678 " (8) is accepted.
        If bminlength > 0 OrElse bmaxlength > 0 Then
            If bminlength <= 0 Then
                If txtBookingNumber.Text.Trim().Length <> 0 Then
                    If (txtBookingNumber.Text.Trim().Length > bmaxlength) Then
                        content = String.Format("Booking Number must be <= {0} characters in length", bmaxlength)
                        MessageBox.Show(content, "Invalid Length", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ' In read-only mode only the message is shown and the number stays.
                        ' Otherwise it is cleared and the case is saved at once.
                        If Not Me.ReadOnly Then
                            txtBookingNumber.Text = String.Empty
                            CaseObject.BookingNumber = String.Empty
                            CaseObject.Save()
                        End If
                    End If
                End If
            ElseIf bmaxlength <= 0 Then
                If txtBookingNumber.Text.Trim().Length <> 0 Then
                    If (txtBookingNumber.Text.Trim().Length < bminlength) Then
                        content = String.Format("Booking Number must be >= {0} characters in length", bminlength)
                        MessageBox.Show(content, "Invalid Length", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        If Not Me.ReadOnly Then
                            txtBookingNumber.Text = String.Empty
                            CaseObject.BookingNumber = String.Empty
                            CaseObject.Save()
                        End If
                    End If
                End If
            Else
                If txtBookingNumber.Text.Trim().Length <> 0 Then
                    If (txtBookingNumber.Text.Trim().Length < bminlength) OrElse (txtBookingNumber.Text.Trim().Length > bmaxlength) Then
                        If bminlength = bmaxlength Then
                            content = String.Format("Booking Number must be {0} characters in length", bminlength)
                        Else
                            content = String.Format("Booking Number must be >= {0} and <= {1} characters in length", bminlength, bmaxlength)
                        End If
                        MessageBox.Show(content, "Invalid Length", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        If Not Me.ReadOnly Then
                            txtBookingNumber.Text = String.Empty
                            CaseObject.BookingNumber = String.Empty
                            CaseObject.Save()
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub SetOriginalCaseReopen(Optional doRefresh As Boolean = False)
        'Go to the case reopens collection and get the reopens, if any, that are a mirror of the case's first reopen fields
        'Get the first reopen that matches the case fields and show it in a new group box
        'If there are no reopens that match the case's first reopen fields, then hide the new groupbox
        If _case IsNot Nothing Then
            Dim reopen As cCaseReopen = _case.OriginalCaseReopen
            If reopen IsNot Nothing Then
                If doRefresh Then
                    reopen.Refresh()
                End If
                lblOrgReopenReason.Text = reopen.ReopenReason & " - " & reopen.ReopenReasonDescription
                If reopen.ReopenDate = Date.MinValue Then
                    lblOrgReopenDate.Text = String.Empty
                Else
                    lblOrgReopenDate.Text = reopen.ReopenDate.ToShortDateString
                End If
                If reopen.ReopenCloseDate = Date.MinValue Then
                    lblOrgReopenCloseDate.Text = String.Empty
                Else
                    lblOrgReopenCloseDate.Text = reopen.ReopenCloseDate.ToShortDateString
                End If
                OrgReopenGroupBox.Visible = True
                ' The reason lookup shrinks to make room for the original reopen box and grows
                ' back when that box is hidden.
                luReopenReason.Size = luReopenReason.MinimumSize
            Else
                OrgReopenGroupBox.Visible = False
                luReopenReason.Size = luReopenReason.MaximumSize
            End If
        Else
            OrgReopenGroupBox.Visible = False
            luReopenReason.Size = luReopenReason.MaximumSize
        End If

    End Sub

    Private Sub SetFields()
        ' The subtype is compared without regard to case. BringToFront places the appeal panel
        ' above any overlapping controls.
        pnlAppeal.Visible = (SubType.ToLower = "appeal")
        If pnlAppeal.Visible Then
            pnlAppeal.BringToFront()
        Else
            pnlAppeal.SendToBack()
        End If
    End Sub
End Class
