' Handles field-level events on the new-case form, copying what the user enters into the _case
' business object. Most handlers skip the copy while _bLoading is set, so filling controls from
' the case does not write back into it. Validating handlers check text and show a message, and
' Validated handlers then store the value, so for each control the check runs before the store.
' Case-type and court-type changes apply presentation settings to the grids and then call
' CheckCountyBranchIDForCaseType, which can lock the county branch combo. Events raised by _case
' refresh the assignment-reason and recusal labels.
Imports FENRIZA.Core
Imports System.ComponentModel
Imports System.Text
Imports FENRIZA.Court
Imports FENRIZA.Court.Business
Imports C1.Win.C1FlexGrid
Imports FENRIZALib

Partial Public Class frmNewCase
    Inherits FENRIZA.DradaNo.FENRIZAForm

#Region " Control Containers "
#End Region

#Region "Public Properties"
#End Region


#Region "Methods"

    ''' <summary>
    ''' Checks the trimmed booking number against length limits taken from the county that matches
    ''' the configured OBTS code, then stores it. A limit of zero or less counts as no limit, and
    ''' empty text always passes. For example, with min 8 and max 10, "  1234567 " trims to 7
    ''' characters and fails the minimum. The user is then told, focus goes back to the box, and the
    ''' method exits before storing, so _case keeps its earlier value.
    ''' </summary>
    Private Sub txtBookingNumber_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtBookingNumber.Leave
        If Not _bLoading Then
            ' The args are built only when the case had no booking number before this edit (a
            ' case-insensitive compare against empty). So the extra PropertyChanged notice below
            ' fires only when the number is first filled in.
            Dim propEventArgs As System.ComponentModel.PropertyChangedEventArgs = Nothing
            If String.Compare(_case.BookingNumber, String.Empty, True) = 0 Then
                propEventArgs = New System.ComponentModel.PropertyChangedEventArgs("BookingNumber")
            End If
            Dim county As cCounty = Nothing
            county = CourtGlobal.Globals.Counties.GetByOBTSCode(CourtGlobal.Globals.Settings.CountyCode)

            If county Is Nothing Then
                Dim sb As New System.Text.StringBuilder
                sb.AppendLine(String.Format("Could not find tblSetting OBTS County Code '{0}' in tblCounty.", CourtGlobal.Globals.Settings.CountyCode))
                sb.AppendLine("Booking number could not be validated.")
                MessageBox.Show(sb.ToString, "Missing County", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                Dim maxLength As Integer = county.BookingNumberLengthMax
                Dim minLength As Integer = county.BookingNumberLengthMin

                ' Picks a branch from which limits are set. Min 0 and max 12 takes the max-only
                ' branch, min 5 and max 0 takes the min-only branch, and min 7 and max 10 checks
                ' both ends.
                If minLength > 0 OrElse maxLength > 0 Then
                    If minLength <= 0 Then  'only max specified
                        If txtBookingNumber.Text.Trim.Length <> 0 AndAlso txtBookingNumber.Text.Trim.Length > maxLength Then
                            MessageBox.Show(String.Format("Booking Number must be <= {0} characters in length", maxLength), "Invalid Length", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            txtBookingNumber.Focus()
                            Exit Sub
                        End If
                    ElseIf maxLength <= 0 Then  'only min specified
                        If txtBookingNumber.Text.Trim.Length <> 0 AndAlso txtBookingNumber.Text.Trim.Length < minLength Then
                            MessageBox.Show(String.Format("Booking Number must be >= {0} characters in length", minLength), "Invalid Length", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            txtBookingNumber.Focus()
                            Exit Sub
                        End If
                    Else  'both min and max specified
                        If txtBookingNumber.Text.Trim.Length <> 0 AndAlso (txtBookingNumber.Text.Trim.Length < minLength OrElse txtBookingNumber.Text.Trim.Length > maxLength) Then
                            ' When both limits are equal, for example 9 and 9, the message asks
                            ' for an exact length instead of a range.
                            If minLength = maxLength Then
                                MessageBox.Show(String.Format("Booking Number must be {0} characters in length", minLength), "Invalid Length", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Else
                                MessageBox.Show(String.Format("Booking Number must be >= {0} and <= {1} characters in length", minLength, maxLength), "Invalid Length", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If
                            txtBookingNumber.Focus()
                            Exit Sub
                        End If
                    End If
                End If
            End If

            county = Nothing

            ' The trimmed text is stored, matching the length the checks use.
            ' This line is also reached when the county is missing, so the value is saved without
            ' validation.
            _case.BookingNumber = txtBookingNumber.Text.Trim
            ' Raised after the assignment so that listeners read the new booking number.
            If propEventArgs IsNot Nothing Then
                _case.RaiseThePropertyChangedEvent(_case, propEventArgs)
            End If
        End If
    End Sub

    Private Sub JudgeAssignedReason_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _case.JudgeAssignedReason_Changed
        lblAssignReason.Text = _case.JudgeAssignReason
    End Sub

    Private Sub RecusalText_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _case.RecusalText_Changed
        lblRecusals.Text = _case.RecusalText
    End Sub

    ''' <summary>
    ''' Column 4 holds the OBTS number. The editor's trimmed text must be empty or exactly 10
    ''' characters. Setting Cancel rejects the edit and leaves the cell in edit mode.
    ''' </summary>
    Private Sub fgCaseCharges_ValidateEdit(ByVal sender As Object, ByVal e As ValidateEditEventArgs) Handles fgCaseCharges.ValidateEdit
        Dim itemRow As C1.Win.C1FlexGrid.Row = fgCaseCharges.Rows(e.Row)
        Select Case e.Col
            Case 4
                If fgCaseCharges.Editor.Text.Trim.Length <> 0 AndAlso fgCaseCharges.Editor.Text.Trim.Length <> 10 Then
                    MessageBox.Show("OBTS Number must be 10 characters in length.", "Invalid Length", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                End If
        End Select
    End Sub

    Private Sub chkContested_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkContested.CheckedChanged
        If Not _bLoading Then
            _case.Contested = chkContested.Checked
        End If
    End Sub

    Private Sub chkJury_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkJury.CheckedChanged
        If Not _bLoading Then
            _case.Jury = chkJury.Checked
        End If
    End Sub

    ''' <summary>
    ''' Runs after txtClaimAmount_Validating, so the text here is numeric, a lone "$" or cleared.
    ''' The "$" is stripped again before conversion, so "$125.50" is stored as 125.50.
    ''' </summary>
    Private Sub txtClaimAmount_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtClaimAmount.Validated
        If Not _bLoading Then
            _case.ClaimAmount = CDecFromObj(Me.txtClaimAmount.Text.Replace("$", ""))
        End If
    End Sub

    Private Sub txtClaimAmount_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles txtClaimAmount.Validating
        ' A lone "$" counts as empty, and "$" is read without it (the machine's culture may have
        ' another currency sign). Bad input is cleared rather than cancelled, so Validated
        ' still runs and stores whatever CDecFromObj makes of the empty text.
        If Me.txtClaimAmount.Text <> String.Empty AndAlso Not IsNumeric(Me.txtClaimAmount.Text.Replace("$", "")) AndAlso Me.txtClaimAmount.Text <> "$" Then
            MessageBox.Show("Claim amount is not valid.  Please enter a numeric claim amount.", "Invalid Claim Amount", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.txtClaimAmount.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Setting SelectedValue in CheckCountyBranchIDForCaseType can also raise this event, which
    ''' writes the same branch ID back to the case.
    ''' </summary>
    Private Sub cboCountyBranch_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCountyBranch.SelectedIndexChanged
        If Not _bLoading Then
            _case.CountyBranchID = CInt(cboCountyBranch.SelectedValue)
        End If

    End Sub

    ''' <summary>
    ''' Acts only when the picker holds a cCaseType. CaseTypeID is set first, because
    ''' CheckCountyBranchIDForCaseType reads _case.CaseType and needs the new type in place.
    ''' </summary>
    Private Sub pittCaseType_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles pittCaseType.Validated
        If _case IsNot Nothing Then
            If TypeOf pittCaseType.FENRIZASelectedObject Is cCaseType Then
                _case.CaseTypeID = CIntFromObj(CType(pittCaseType.FENRIZASelectedObject, cCaseType).ID)
                If _case.CourtTypePresentation IsNot Nothing Then
                    chkDirectFile.Visible = _case.CourtTypePresentation.NewCase_ShowCaseCharges
                    SetColumnsVisibleInChargesGrid(_case.CourtTypePresentation)
                    SetColumnsVisibleInEventsGrid(_case.CourtTypePresentation)
                End If
                CheckCountyBranchIDForCaseType()
            End If
        End If
    End Sub

    ''' <summary>
    ''' A nonzero judge must pass CanAssignJudge. On refusal the recusal reason is shown, the picker
    ''' is reset to 0 and the method exits before the assignment-counter call. Choosing no judge
    ''' clears the reason, and the counter call then receives 0.
    ''' </summary>
    Private Sub pittJudge_ValueChangedByThisControl(ByVal sender As Object, ByVal e As EventArgs) Handles pittJudge.ValueChangedByThisControl
        If CIntFromObj(pittJudge.Value) <> 0 Then
            If _case.CanAssignJudge(CIntFromObj(pittJudge.Value)) Then
                _case.JudgeAssignReason = "User Selected"
            Else
                MessageBox.Show(_case.JudgeRecusalReason, "Cannot Select Judge", MessageBoxButtons.OK, MessageBoxIcon.Error)
                pittJudge.Value = 0
                _case.JudgeAssignReason = String.Empty
                Exit Sub
            End If
        Else
            _case.JudgeAssignReason = String.Empty
        End If
        If _case IsNot Nothing Then _case.CheckToIncrementAssignmentCounterForManuallyAssignedAssignMethod6Case(CIntFromObj(pittJudge.Value))
    End Sub

    ''' <summary>
    ''' Keeps one fee record per fee ID, with the entered count stored as BaseFineAmount. For
    ''' example, 3 defendants gives BaseFineAmount 3 on the court type's defendants fee. An existing
    ''' fee for that ID is reused; otherwise one is created. A count that converts to zero or less,
    ''' or a fee ID of zero or less, leaves any existing fee untouched.
    ''' </summary>
    Private Sub txtNumberDefendants_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumberDefendants.Validated
        If CIntFromObj(Me.txtNumberDefendants.Text) > 0 Then
            Dim feeID As Integer
            Dim itemCaseFee As cCaseFee = Nothing

            feeID = _case.CourtType.NumberDefendantsFeeID
            If feeID > 0 Then
                itemCaseFee = _case.CaseFees.GetByFeeID(feeID)
                If itemCaseFee Is Nothing Then
                    itemCaseFee = _case.CaseFees.CreateNew()
                    itemCaseFee.FeeID = feeID
                End If
                itemCaseFee.BaseFineAmount = CIntFromObj(Me.txtNumberDefendants.Text)
                itemCaseFee.Save()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern as the defendants handler, using the court type's lis pendens page
    ''' fee ID and the page count.
    ''' </summary>
    Private Sub txtNumberPages_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumberPages.Validated
        If CIntFromObj(Me.txtNumberPages.Text) > 0 Then
            Dim feeID As Integer
            Dim itemCaseFee As cCaseFee = Nothing

            feeID = _case.CourtType.NumberPagesLisPendensFeeID
            If feeID > 0 Then
                itemCaseFee = _case.CaseFees.GetByFeeID(feeID)
                If itemCaseFee Is Nothing Then
                    itemCaseFee = _case.CaseFees.CreateNew()
                    itemCaseFee.FeeID = feeID
                End If
                itemCaseFee.BaseFineAmount = CIntFromObj(Me.txtNumberPages.Text)
                itemCaseFee.Save()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern as the defendants handler, using the court type's summons fee ID
    ''' and the summons count.
    ''' </summary>
    Private Sub txtNumberSummons_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumberSummons.Validated
        If CIntFromObj(Me.txtNumberSummons.Text) > 0 Then
            Dim feeID As Integer
            Dim itemCaseFee As cCaseFee = Nothing

            feeID = _case.CourtType.NumberSummonsFeeID
            If feeID > 0 Then
                itemCaseFee = _case.CaseFees.GetByFeeID(feeID)
                If itemCaseFee Is Nothing Then
                    itemCaseFee = _case.CaseFees.CreateNew()
                    itemCaseFee.FeeID = feeID
                End If
                itemCaseFee.BaseFineAmount = CIntFromObj(Me.txtNumberSummons.Text)
                itemCaseFee.Save()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared by the three count boxes. Cancel is never set, so focus still leaves and the matching
    ''' Validated handler runs. The message names the box without its first three characters, so
    ''' "txtNumberPages" becomes "NumberPages".
    ''' </summary>
    Private Sub txtNumberFields_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles txtNumberDefendants.Validating, txtNumberPages.Validating, txtNumberSummons.Validating
        Dim txtbox As TextBox = CType(sender, TextBox)
        If txtbox.Text <> String.Empty AndAlso Not IsNumeric(txtbox.Text) Then
            MessageBox.Show("Please enter a number for " & txtbox.Name.Substring(3), "Invalid Number Entered", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Attaches the remembered previous defendant as a DEF party on the case. When the DEF count
    ''' has reached the court type's maximum, only an existing DEF party with no PartyID (zero or
    ''' less) can be filled. For example, with a maximum of 2 and both DEFs filled, defsDisabled
    ''' stays True and nothing changes.
    ''' </summary>
    Private Sub lblAddPreviousDEF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblAddPreviousDEF.Click
        Dim partyDEF As cCaseParty

        'If the party will not be added.
        If CaseParties.GetByCasePartyTypeCaseIDPartyID(_case.CourtType.CasePartyTypeDEF, _case.CaseID, _previousDefendantID) Is Nothing Then
            Dim partyMaybeDEF As cCaseParty = Nothing
            Dim defsDisabled As Boolean = False

            'If the max number of DEFs is reached.
            If _case.CaseParties.CountByPartyType(_case.CourtType.CasePartyTypeDEF) >= _case.CourtType.MaxDefendantCount Then
                defsDisabled = True
                'Look for empty DEF parties.
                For Each partyDEF In _case.CaseParties
                    'Data bind to an empty DEF party.
                    If partyDEF.CasePartyType = _case.CourtType.CasePartyTypeDEF AndAlso
                       partyDEF.PartyID <= 0 Then

                        partyMaybeDEF = partyDEF
                        defsDisabled = False
                        Exit For
                    End If
                Next
            End If

            'If the number of DEF parties that can be added is not zero.
            If Not defsDisabled Then
                ' When the case is below the maximum, partyMaybeDEF is still Nothing here, so the
                ' lookup goes to the CaseParties store.
                If partyMaybeDEF Is Nothing Then
                    'Look in the data store for an existing empty DEF party.
                    partyMaybeDEF = CaseParties.GetByCasePartyType(_case.CourtType.CasePartyTypeDEF)
                End If

                'If a new DEF party is needed.
                If partyMaybeDEF Is Nothing Then
                    'Create a new party so it can be added to.
                    partyMaybeDEF = CaseParties.CreateNew()
                    partyMaybeDEF.CasePartyType = _case.CourtType.CasePartyTypeDEF
                    ' A party created here always gets sequence 1.
                    partyMaybeDEF.PartySequence = 1
                End If
                partyMaybeDEF.PartyID = _previousDefendantID
                partyMaybeDEF.Save()
                ' The grid is redrawn only after the save, so the newly attached defendant appears
                ' in it.
                DisplayCaseParties()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared by the civil and criminal lower-tribunal boxes, which both write the same CaseFile
    ''' property, so the box validated last decides the value. Nothing happens if the sender is not
    ''' a TextBox or CaseFile is Nothing.
    ''' </summary>
    Private Sub txtLowerTrib_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLowerTrib_Civil.Validated, txtLowerTribunal_Criminal.Validated
        Dim tb As TextBox = TryCast(sender, TextBox)
        If tb Is Nothing Then Exit Sub

        Dim LowerTribunalCaseNumber As String = CStrFromObj(tb.Text)

        If CaseFile Is Nothing Then Exit Sub

        CaseFile.LowerTribunalCaseNumber = LowerTribunalCaseNumber
    End Sub

    ''' <summary>
    ''' Applies the same presentation steps as a case-type change. DetermineJurisdiction runs before
    ''' the county branch check.
    ''' </summary>
    Private Sub pittCourtType_ValueChangedByThisControl(ByVal sender As Object, ByVal e As EventArgs) Handles pittCourtType.ValueChangedByThisControl
        If _case IsNot Nothing AndAlso
           _case.CourtTypePresentation IsNot Nothing Then
            chkDirectFile.Visible = _case.CourtTypePresentation.NewCase_ShowCaseCharges
            SetColumnsVisibleInChargesGrid(_case.CourtTypePresentation)
            SetColumnsVisibleInEventsGrid(_case.CourtTypePresentation)
        End If
        CaseFile.DetermineJurisdiction()
        CheckCountyBranchIDForCaseType()
    End Sub

    ''' <summary>
    ''' A case type with a branch ID above zero forces that branch into the case and the combo and
    ''' disables the combo. Any other case type, or none, re-enables the combo but keeps whatever
    ''' branch was last selected.
    ''' </summary>
    Private Sub CheckCountyBranchIDForCaseType()
        If _case.CaseType IsNot Nothing Then
            If _case.CaseType.CountyBranchID > 0 Then
                _case.CountyBranchID = _case.CaseType.CountyBranchID
                cboCountyBranch.SelectedValue = _case.CountyBranchID
                cboCountyBranch.Enabled = False
            Else
                cboCountyBranch.Enabled = True
            End If
        Else
            cboCountyBranch.Enabled = True
        End If
    End Sub

    Public Property EnablePasteImages() As Boolean
        Get
            Return _CanPasteImages
        End Get
        Set(ByVal value As Boolean)
            _CanPasteImages = value
        End Set
    End Property

#End Region

End Class
