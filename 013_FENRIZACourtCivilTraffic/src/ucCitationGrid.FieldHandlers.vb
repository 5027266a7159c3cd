' Backs the editing of one traffic citation on the ucCitationGrid control. Control events write
' into the citation held in Citation, and the shared _loading flag stops those writes while the
' code fills the boxes itself. Citation-number edits pass through ValidateCitationNumber, which
' can swap in a citation found in the database. The control then tells its host what happened
' through events such as CitationChanged and CitationAdded. Year boxes are checked and completed
' by CompleteYear, and a dirty citation is saved when the control loses focus.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports FENRIZALib.Conversion


Partial Public Class ucCitationGrid
  Inherits Windows.Forms.UserControl
  Implements Business.ICitationControl

#Region "lblClearCitation_Click"
  Private Sub lblClearCitation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblClearCitation.Click

    ' Resets the citation to a new citation's values while keeping its identity, case and batch
    ' links, transfer state and violation date, so the same record stays attached to its case.
    If Not Citation Is Nothing Then
      Dim citationToClear As Business.cCitation = Citation
      ' The control is detached from the citation while its fields are overwritten, and it is
      ' assigned back afterwards.
      Citation = Nothing

      Dim ignorenames As New List(Of String)
      ignorenames.Add("CaseID")
      ignorenames.Add("CaseDocketID")
      ignorenames.Add("TemplateID")
      ignorenames.Add("TemplateHighlightID")
      ignorenames.Add("BatchID")
      ignorenames.Add("DocumentID")
      ignorenames.Add("CheckOutDate")
      ignorenames.Add("CheckOutByUserID")
      ignorenames.Add("TCATSLastID")
      ignorenames.Add("TCATSErrors")
      ignorenames.Add("TCATSHasErrors")
      ignorenames.Add("TCATSFlag")
      ignorenames.Add("TCATSDisposition")
      ignorenames.Add("SendToTCATS")
      ignorenames.Add("CitationServiceRawData")
      ignorenames.Add("ECitationSkip")
      ignorenames.Add("SkipReason")
      ignorenames.Add("DispositionSentDate")
      ignorenames.Add("ViolationDate")

      ' A new cCitation supplies the blank values; CopyTo writes every property except the names
      ' above onto the citation being cleared.
      Dim newcitation As New Business.cCitation(CourtGlobals.Globals.Database, CourtGlobals.Globals)
      newcitation.CopyTo(citationToClear.ToBaseItem, ignorenames.ToArray)
      ' Jurisdiction and agency are not in the ignore list, so they were just blanked; they are
      ' filled again from the parent case when there is one.
      If Not citationToClear.ParentCase Is Nothing Then
        citationToClear.JurisdictionID = citationToClear.ParentCase.JurisdictionID
        citationToClear.AgencyID = citationToClear.ParentCase.AgencyID
      End If
      Citation = citationToClear

      ' The lookups are cleared directly, and the three vehicle boxes are given the cleared
      ' citation's values.
      luViolation.SelectedValue = ""
      luMethodOfArrest.SelectedValue = ""
      ittbVehicleColor.Value = Citation.VehicleColor
      ittbVehicleMake.Value = Citation.VehicleMake
      ittbVehicleStyle.Value = Citation.VehicleStyle


    End If
  End Sub
#End Region
#Region "lblCopy_Click"
  Private Sub lblCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCopy.Click
    ' Hands the current citation to the host, which does the copy from a previous citation.
    RaiseEvent CopyFromPreviousCitation(Citation)
  End Sub
#End Region

#Region "chkCrash_CheckedChanged"
  Private Sub chkCrash_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCrash.CheckedChanged
    If Not Citation Is Nothing Then
      Citation.Crash = chkCrash.Checked
    End If
  End Sub
#End Region
#Region "chkViolationDUI_CheckedChanged"
  Private Sub chkViolationDUI_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkViolationDUI.CheckedChanged
    If Not Citation Is Nothing Then
      Citation.ViolationDUI = chkViolationDUI.Checked
    End If
  End Sub
#End Region
#Region "YearTextBox_Validating"
  ''' <summary>
  ''' Shared by the three year boxes. The citation field name is the control name minus its
  ''' three-letter prefix, so txtVehicleYear writes VehicleYear; the boxes must keep that naming.
  ''' </summary>
  Private Sub YearTextBox_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtVehicleYear.Validating, txtOfNode.Validating, txtVehicleTagExpirationYear.Validating
    If Not Citation Is Nothing Then
      Dim tb As TextBox = TryCast(sender, TextBox)
      If Not tb Is Nothing Then
        Dim s As String = CType(sender, TextBox).Name.Substring(3)
        ' tb.Text is a property passed ByRef, so VB copies the completed year back into the box,
        ' e.g. typing 7 leaves 2007 in the box and in the field.
        If CompleteYear(tb.Text) Then
          Citation.FieldByName(s) = tb.Text
          tb.Refresh()

        Else
          MessageBox.Show(String.Format("{0} is not a valid year.", tb.Text), "Invalid Year", MessageBoxButtons.OK, MessageBoxIcon.Information)
          tb.Text = ""
          Citation.FieldByName(s) = 0
          ' Cancelling the validation keeps focus in the box after the bad entry has been cleared
          ' and the field set to 0.
          e.Cancel = True
          Return
        End If

      End If
      tb = Nothing
    End If

  End Sub
  ''' <summary>
  ''' Expands and checks a year typed as text. Blank or whitespace is accepted and left unchanged.
  ''' Lengths are measured on trimmed text. Two digits of 25 or less get 2000 added, and larger
  ''' values get 1900 added: "7" becomes "2007", "25" becomes "2025" and "26" becomes "1926". A zero
  ''' value is accepted and left as typed. Four digits pass up to the database's current year plus
  ''' 25, and the text is not rewritten. Negative numbers and non-numbers fail.
  ''' </summary>
  Public Shared Function CompleteYear(ByRef pText As String) As Boolean
    Dim yearvalue As Integer = 0
    If pText.Trim.Length > 0 Then
      Select Case pText.Trim.Length
        Case 1, 2
          ' "00" is caught before parsing because it would otherwise parse to 0 and be kept as
          ' "00" rather than expanded.
          If pText.Trim = "00" Then
            yearvalue = 2000
            pText = "2000"
            Return True
          End If
          If Integer.TryParse(pText.Trim, yearvalue) Then
            ' A single "0" is accepted without rewriting, so the caller stores 0 as no year.
            If yearvalue = 0 Then
              Return True
            ElseIf yearvalue > 0 Then
              If yearvalue <= 25 Then
                yearvalue = yearvalue + 2000
              Else
                yearvalue = yearvalue + 1900
              End If
              pText = yearvalue.ToString
              Return True
            Else
              Return False
            End If
          Else
            Return False
          End If
        Case 4
          If Not Integer.TryParse(pText.Trim, yearvalue) Then
            Return False
          ElseIf yearvalue = 0 Then
            Return True
          ElseIf yearvalue > 0 Then
            ' The upper bound comes from the database clock, not the local machine, so the
            ' accepted range moves with the server's year.
            If yearvalue <= (CourtGlobals.Globals.Database.GetCurrentDateTime.Year + 25) Then
              Return True
            Else
              Return False
            End If
          Else
            Return False
          End If

        Case Else
          ' Any other length passes only as a zero; other text is not a year.
          If Integer.TryParse(pText.Trim, yearvalue) AndAlso yearvalue = 0 Then
            Return True
          Else
            Return False
          End If
      End Select
    Else
      Return True
    End If
  End Function
#End Region
#Region "LeaveControl"
  Private Sub LeaveControl(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCitationNumber.Leave, ttbAgency.Leave, ttbOfficer2.Leave, ttbOfficer.Leave, dtpViolationDate.Leave, ttbJurisdiction.Leave, chkCrash.Leave, chkViolationDUI.Leave, luMethodOfArrest.Leave, ittbVehicleColor.Leave, ittbVehicleMake.Leave, ittbVehicleStyle.Leave, txtOfNode.Leave, _
      chkAgressiveDriver.Leave, chkCommercialVehicle.Leave, chkCompanionCitation.Leave, chkConstructionZone.Leave, chkCriminalCourtRequired.Leave, chkDLSeized.Leave, chkDUILicenseSurrendered.Leave, chkDUIRefused.Leave, chkDUITemporaryPermitEligible.Leave, _
      chkDirectionE.Leave, chkDirectionN.Leave, chkDirectionS.Leave, chkDirectionW.Leave, chkFatalInjury.Leave, chkHazardousMaterials.Leave, chkInfractionCourtRequired.Leave, chkInjury.Leave, chkMotorcycle.Leave, chkOfficerDeliveryVerification.Leave, _
      chkOfficerReExam.Leave, chkPropertyDamage.Leave, chkSchoolZone.Leave, chkSeriousInjury.Leave, chkSixteenPassengerVehicle.Leave, luViolation.Leave, ttbState.Leave, txtActualSpeed.Leave, txtAdditionalAlcoholLevel.Leave, txtAlcoholLevel.Leave, _
      txtCheckDigit.Leave, txtDLNumber.Leave, txtDUILicenseNotSurrenderedReason.Leave, txtDUITemporaryPermitNotEligibleReason.Leave, txtDistanceFeet.Leave, txtDistanceMiles.Leave, txtOfficer2Information.Leave, txtOfficerInformation.Leave, _
      txtOtherComments.Leave, txtPostedSpeed.Leave, txtPropertyDamageAmount.Leave, txtRoadType.Leave, txtSpeedMeasurementDevice.Leave, txtVehicleTagExpirationYear.Leave, txtVehicleTagNumber.Leave, txtVehicleTrailerTagNumber.Leave, _
      txtVehicleYear.Leave, txtViolationLocation.Leave, txtViolationTime.Leave

    ' Skipped while the control is filling its own boxes, so no highlight reset or Of Node prompt
    ' fires during a load.
    If Not _loading Then
      If TypeOf sender Is CheckBox Then
        ' The box leaves the background it had while focused: check boxes go back to AliceBlue and
        ' all other fields to white.
        CType(sender, Control).BackColor = Color.AliceBlue
      Else
        CType(sender, Control).BackColor = Color.White
      End If

      If sender Is txtOfNode Then
        Dim otmp As Integer = -1
        ' Text that does not parse or is negative is forced to 0 in both the box and the citation;
        ' 0 itself passes this check.
        If Not Integer.TryParse(txtOfNode.Text, otmp) OrElse otmp < 0 Then
          MessageBox.Show("The Of Node field MUST be a positive integer!", "Validation Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
          If Not Citation Is Nothing Then
            Citation.OfNode = 0
          End If
          txtOfNode.Text = "0"
        End If
      End If
    End If
  End Sub
#End Region
#Region "txtCitationNumber_Validating"
  Private Sub txtCitationNumber_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCitationNumber.Validating
    If Not _loading Then
      ' Runs only when the typed number differs from the stored one, or there is no citation yet,
      ' and never for a deleted citation.
      If Citation Is Nothing OrElse Not txtCitationNumber.Text = Citation.CitationNumber Then
        If Citation Is Nothing OrElse Not Citation.IsDeleted Then
          ' _citation is passed ByRef so ValidateCitationNumber can put a new or existing citation
          ' straight into the field; the later branches then refresh the boxes from it.
          Dim answer As CitationNumberValidationAnswer = ValidateCitationNumber(_citation, txtCitationNumber.Text.Trim, ParentCase, CaseCharge)
          Select Case answer

            Case CitationNumberValidationAnswer.Ignore
              Return
            Case ucCitationGrid.CitationNumberValidationAnswer.CouldNotValidate
              Return
            Case ucCitationGrid.CitationNumberValidationAnswer.Cancel
              Try
                ' _loading is raised while the box is cleared so the text change does not re-enter
                ' the field handlers.
                _loading = True
                txtCitationNumber.Text = String.Empty
                txtCitationNumber.Focus()

                If Not Citation Is Nothing Then
                  Citation.CitationNumber = String.Empty
                End If
              Catch
              Finally
                _loading = False
              End Try
              Return
            Case ucCitationGrid.CitationNumberValidationAnswer.ZeroLengthNoActionNecessary
              ' An empty number is still saved, so clearing the box clears the stored number, and
              ' the host is told.
              SaveCitation()
              RaiseEvent CitationChanged(Citation, EventArgs.Empty)
              Return
            Case CitationNumberValidationAnswer.UseCitationFromOtherCase
              RaiseEvent CitationChanged(Citation, EventArgs.Empty)
              Return
            Case CitationNumberValidationAnswer.CreateNewCitationWithCitationNumber
              ' The validator filled a citation from another case; it is tied to this charge's
              ' case before the boxes are refreshed.
              If Not CaseCharge Is Nothing Then
                Citation.CaseID = CaseCharge.CaseID
              End If
              FillCitationFields()
              RaiseEvent CitationChanged(Citation, EventArgs.Empty)
              Return
            Case CitationNumberValidationAnswer.UseUnassignedCitation
              ' An unassigned citation from the database now sits in _citation, and the charge is
              ' pointed at its ID.
              If Not CaseCharge Is Nothing Then
                CaseCharge.CitationID = Citation.CitationID
              End If

              FillCitationFields()
              RaiseEvent CitationChanged(Citation, EventArgs.Empty)
              Return
            Case CitationNumberValidationAnswer.RevertCitationNumber
              Try
                _loading = True

                txtCitationNumber.Text = Citation.CitationNumber
                txtCitationNumber.Focus()
                MessageBox.Show("You do not have rights to edit citation numbers and a valid override was not provided. Edit canceled.", "Edit Citation Number Canceled", MessageBoxButtons.OK, MessageBoxIcon.Information)
              Catch
              Finally
                _loading = False
              End Try

              ' Cancelling keeps focus on the citation number after the old value is restored.
              e.Cancel = True
              Return

            Case ucCitationGrid.CitationNumberValidationAnswer.ValidNewCitation
            'dont need to do anything at the current time. 
            Case Else
              Return
          End Select
          ' Only ValidNewCitation reaches this point; every other answer has returned above.
          Dim newcitationnumber As String = txtCitationNumber.Text

          If Citation Is Nothing Then
            ' With no citation yet, one is created from the charge and gets the template of the
            ' charge's current phase statute. It also gets the first highlight of that template,
            ' when the template has any, and is saved at once so it has a record before
            ' CitationAdded is raised.
            Citation = CaseCharge.CreateCitationForCharge
            Citation.TemplateID = CaseCharge.CurrentPhaseStatute.TemplateID
            Citation.CitationNumber = newcitationnumber
            txtCitationNumber.Text = newcitationnumber
            If Citation.TemplateID > 0 Then
              If CourtGlobals.Globals.Templates(Citation.TemplateID).TemplateHighlights.Count > 0 Then
                Citation.TemplateHighlightID = CourtGlobals.Globals.Templates(Citation.TemplateID).TemplateHighlights.Items(0).TemplateHighlightID
              End If
            End If
            Citation.Save()

          Else
            Citation.CitationNumber = newcitationnumber
          End If
          RaiseEvent CitationAdded(Citation, EventArgs.Empty)
        End If
      End If
    End If

  End Sub
#End Region

  ''' <summary>
  ''' Decides what a citation-number edit means and can replace pcurrentcitation. A citation that
  ''' already has a number needs an override first; if the override fails, the answer is
  ''' RevertCitationNumber, even for an empty entry. A duplicate number is handled only when a
  ''' parent case is known, taken from the charge if needed. With no case, a duplicate comes back as
  ''' ValidNewCitation.
  ''' </summary>
  Public Shared Function ValidateCitationNumber(ByRef pcurrentcitation As cCitation, ByVal pcitationnumber As String, ByVal pParentCase As cCase, ByVal parentcharge As cCaseCharge) As CitationNumberValidationAnswer
    If Not pcurrentcitation Is Nothing AndAlso pcurrentcitation.CitationNumber <> String.Empty Then
      If Not CourtGlobals.Globals.ShowOverrideForm(pcurrentcitation, "Change Citation Number", "EditCitationNumber") Then
        Return CitationNumberValidationAnswer.RevertCitationNumber
      End If
    End If
    If pParentCase Is Nothing AndAlso Not parentcharge Is Nothing Then
      pParentCase = parentcharge.ParentCase
    End If
    If pcitationnumber.Trim.Length = 0 Then
      Return CitationNumberValidationAnswer.ZeroLengthNoActionNecessary
      'no citation number entered
    End If

    'get the citation with the citation number
    Dim currentcitationid As Integer = 0
    If Not pcurrentcitation Is Nothing Then
      currentcitationid = pcurrentcitation.CitationID
    End If
    ' The current citation's own ID is passed so that it is not reported as a duplicate of itself;
    ' with no citation the ID is 0.
    Dim existingCitation As cCitation = cCitation.CitationExists(pcitationnumber.Trim, currentcitationid)
    If Not existingCitation Is Nothing AndAlso Not pParentCase Is Nothing Then
      Dim mb As New Text.StringBuilder
      mb.AppendLine(String.Format("Citation number {0} already exists in the database.", existingCitation.CitationNumber))
      'current citation number already exists

      If existingCitation.CaseID > 0 Then
        mb.AppendLine(String.Format("It is assigned to case number {0}.", cCase.CaseNumberFromCaseID(existingCitation.CaseID)))
        mb.AppendLine("Would you like to copy the citation information?")
        If MessageBox.Show(mb.ToString, "Citation Number Found On Different Case", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then
          Return CitationNumberValidationAnswer.Ignore
        Else

          ' Before copying, a duplicate with no statute takes one from the charge. The court
          ' statute is used first, then the prosecutor statute, but either only if it requires a
          ' citation. The initial statute is the last choice. Because StatuteID is not in the
          ' ignore list, this value is carried into the copy.
          If existingCitation.StatuteID <= 0 AndAlso Not parentcharge Is Nothing Then
            If Not parentcharge.CourtStatute Is Nothing AndAlso parentcharge.CourtStatute.CitationRequired Then
              existingCitation.StatuteID = parentcharge.CourtStatuteID
            ElseIf Not parentcharge.ProsecutorStatute Is Nothing AndAlso parentcharge.ProsecutorStatute.CitationRequired Then
              existingCitation.StatuteID = parentcharge.ProsecutorStatuteID
            ElseIf Not parentcharge.InitialStatute Is Nothing Then
              existingCitation.StatuteID = parentcharge.InitialStatuteID
            End If
          End If

          ' The duplicate's data is copied into the current citation, or a new one, after that
          ' citation is assigned to this case. CaseID and CaseDocketID are skipped so the new case
          ' link survives. The number is skipped in the copy and set directly afterwards.
          Dim ignores As String = "CaseID,CaseDocketID,CitationNumber"
          If pcurrentcitation Is Nothing Then
            pcurrentcitation = New cCitation(Business.CourtDataLayer.DataBaseShared, CourtGlobals.Globals)
          End If
          pcurrentcitation.AssignCitationToCase(pParentCase, Nothing, parentcharge)
          existingCitation.CopyTo(pcurrentcitation, Split(ignores, ","))
          pcurrentcitation.CitationNumber = existingCitation.CitationNumber
          Return CitationNumberValidationAnswer.CreateNewCitationWithCitationNumber
        End If
      Else
        mb.AppendLine("Would you like to assign this citation to your case?")
        Dim mbresult As DialogResult = MessageBox.Show(mb.ToString, "Citation Exists", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If mbresult = Windows.Forms.DialogResult.Yes Then
          ' The duplicate has no case, so it is assigned to this case and replaces the caller's
          ' citation; the current citation is passed so AssignCitationToCase can use it.
          existingCitation.AssignCitationToCase(pParentCase, pcurrentcitation, parentcharge)
          pcurrentcitation = existingCitation

          Return CitationNumberValidationAnswer.UseUnassignedCitation
        Else
          Return CitationNumberValidationAnswer.Cancel
        End If
      End If

    End If
    Return CitationNumberValidationAnswer.ValidNewCitation
  End Function
#Region "KeyDown"
  Private Sub KeyDown_Handler(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCitationNumber.KeyDown, ttbJurisdiction.KeyDown, ttbOfficer2.KeyDown, ttbOfficer.KeyDown, dtpViolationDate.KeyDown, ttbAgency.KeyDown, txtOfficerInformation.KeyDown, txtVehicleYear.KeyDown, txtOfNode.KeyDown, _
      chkAgressiveDriver.KeyDown, chkCommercialVehicle.KeyDown, chkCompanionCitation.KeyDown, chkConstructionZone.KeyDown, chkCrash.KeyDown, chkCriminalCourtRequired.KeyDown, chkDLSeized.KeyDown, chkDUILicenseSurrendered.KeyDown, chkDUIRefused.KeyDown, _
      chkDUITemporaryPermitEligible.KeyDown, chkDirectionE.KeyDown, chkDirectionN.KeyDown, chkDirectionS.KeyDown, chkDirectionW.KeyDown, chkFatalInjury.KeyDown, chkHazardousMaterials.KeyDown, chkInfractionCourtRequired.KeyDown, chkInjury.KeyDown, _
      chkMotorcycle.KeyDown, chkOfficerDeliveryVerification.KeyDown, chkOfficerReExam.KeyDown, chkPropertyDamage.KeyDown, chkSchoolZone.KeyDown, chkSeriousInjury.KeyDown, chkSixteenPassengerVehicle.KeyDown, chkViolationDUI.KeyDown, _
      ittbVehicleColor.KeyDown, ittbVehicleMake.KeyDown, ittbVehicleStyle.KeyDown, luMethodOfArrest.KeyDown, luViolation.KeyDown, ttbState.KeyDown, txtActualSpeed.KeyDown, txtAdditionalAlcoholLevel.KeyDown, txtAlcoholLevel.KeyDown, txtCheckDigit.KeyDown, _
      txtDUILicenseNotSurrenderedReason.KeyDown, txtDUITemporaryPermitNotEligibleReason.KeyDown, txtDistanceFeet.KeyDown, txtDistanceMiles.KeyDown, txtOfficer2Information.KeyDown, txtOtherComments.KeyDown, txtPostedSpeed.KeyDown, _
      txtPropertyDamageAmount.KeyDown, txtRoadType.KeyDown, txtSpeedMeasurementDevice.KeyDown, txtVehicleTagExpirationYear.KeyDown, txtVehicleTagNumber.KeyDown, txtVehicleTrailerTagNumber.KeyDown, txtViolationLocation.KeyDown, txtViolationTime.KeyDown
    If Not _loading Then
      ' The officer information box is the last field of the step: Return or Tab there asks the
      ' host to move on instead of moving within the grid.
      If sender Is txtOfficerInformation AndAlso (e.KeyCode = Windows.Forms.Keys.Return Or e.KeyCode = Windows.Forms.Keys.Tab) Then
        e.Handled = True
        RaiseEvent FocusNextStep(sender, EventArgs.Empty)
      ElseIf e.KeyCode = Windows.Forms.Keys.Return Then
        e.Handled = True
        ' In every other box, Return behaves like Tab: focus moves to the next field in tab
        ' order (a Tab sent as a key does not move focus under Mono).
        Me.SelectNextControl(CType(sender, Control), True, True, True, True)
      ElseIf TypeOf sender Is FENRIZAIndTranslatedTextBox AndAlso e.KeyCode = CourtControls.CourtControlsGlobals.GetKeybindByName("DoLookup") Then
        e.Handled = True
        Dim ttb As FENRIZAIndTranslatedTextBox = CType(sender, FENRIZAIndTranslatedTextBox)
        ' The wait cursor is set around the lookup and cleared once LaunchLookup returns.
        Application.UseWaitCursor = True

        ttb.LaunchLookup()
        Application.UseWaitCursor = False
      ElseIf e.KeyCode = Keys.F7 Then
        RaiseEvent PreviousStep(sender, EventArgs.Empty)
      ElseIf e.KeyCode = Keys.F8 Then
        RaiseEvent NextStep(sender, EventArgs.Empty)
      End If
    End If

  End Sub
#End Region
#Region "txtDLNumber ReadOnlyChanged"
  Private Sub txtDLNumber_ReadOnlyChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDLNumber.ReadOnlyChanged
    ' Any change to ReadOnly is overwritten with True, so the driver licence number box stays
    ' read-only.
    txtDLNumber.ReadOnly = True
  End Sub
#End Region
#Region "Enter"
  ''' <summary>
  ''' Entering the control refreshes the boxes, asks the host for the statute through GetStatuteID
  ''' and then marks the speed fields required or not from that statute.
  ''' </summary>
  Private Sub ucCitationGrid_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
    If Not Citation Is Nothing Then
      FillCitationFields()
    End If
    If Not Citation Is Nothing Then
      ' Exceptions from handlers of GetStatuteID are swallowed so entering the grid never fails on
      ' them.
      Try
        RaiseEvent GetStatuteID(Citation.StatuteID, EventArgs.Empty)
      Catch ex As Exception
        'nothing to do as we dont care
      End Try
    End If
    If Not Citation Is Nothing AndAlso Citation.StatuteID > 0 Then
      Dim stat As cStatute = CourtGlobals.Globals.Statutes.GetByStatuteID(Citation.StatuteID)
      If Not stat Is Nothing Then
        ' Violation code 574 or 575, compared without case, makes ActualSpeed and PostedSpeed
        ' required.
        Dim issped As Boolean = (String.Compare(stat.ViolationCode, "574", True) = 0 OrElse String.Compare(stat.ViolationCode, "575", True) = 0)

        ' The required flags live on the shared field defaults in CourtGlobals.Globals, so they
        ' stay as set here for every later reader until the next Enter changes them.
        CourtGlobals.Globals.FieldDefaults_GetByTableNameFieldName("tblCitation", "ActualSpeed").IsRequired = issped
        CourtGlobals.Globals.FieldDefaults_GetByTableNameFieldName("tblCitation", "PostedSpeed").IsRequired = issped

        If issped Then
          lblActualSpeed.ForeColor = Color.Red
          lblPostedSpeed.ForeColor = Color.Red
        Else
          lblActualSpeed.ForeColor = Color.Black
          lblPostedSpeed.ForeColor = Color.Black
        End If
      End If

    End If

  End Sub
#End Region
#Region "ucCitationGrid_Load"
  Private Sub ucCitationGrid_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    ' Focus goes to the citation number first, and the display is then set up.
    txtCitationNumber.Focus()

    SetupDisplay()
  End Sub
#End Region

#Region "GotFocus"
  Private Sub ucCitationGrid_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
    ' Focus given to the grid itself goes on to the citation number, where keying starts.
    txtCitationNumber.Focus()
  End Sub
#End Region
#Region "LostFocus"
  Private Sub ucCitationGrid_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus, Me.Leave
    ' Saves on both LostFocus and Leave, but only when the citation has unsaved changes.
    If Not Citation Is Nothing AndAlso Citation.IsDirty Then
      SaveCitation()
    End If
  End Sub
#End Region


#Region "OfficerChanged"
  Private Sub OfficerChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ttbOfficer.ValueChanged
    If Not _loading Then


    ' The test uses the citation's OfficerID, while the lookup uses the box value, so it relies on
    ' the box having already written OfficerID to the citation.
    If Citation.OfficerID > 0 Then
      Dim officer As cPartyOfficer = CourtGlobals.Globals.PartyOfficers.GetByID(Convert.ToInt32(ttbOfficer.Value))
      If Not officer Is Nothing Then
        lblOfficerName.Text = officer.DisplayName
        lblOfficerBadgeNumber.Text = officer.BadgeNumber
        ' Warns, without blocking, when the officer and the citation both have an agency and the
        ' two differ.
        If officer.AgencyID > 0 AndAlso Not Citation Is Nothing AndAlso Citation.AgencyID > 0 AndAlso officer.AgencyID <> Citation.AgencyID Then
          MessageBox.Show(String.Format("{0} does not belong to agency {1}", officer.DisplayName, CourtGlobals.Globals.PartyAgencies.Item(Citation.AgencyID).DisplayName), "Mismatched Officer/Agency", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        If Not officer.Active AndAlso Not _loading Then
          MessageBox.Show(String.Format("Selected Officer {0} is inactive.", officer.DisplayName), "Inactive Officer Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
      End If
      officer = Nothing
    Else
      ' With no officer, the name and badge labels are cleared and the officer lookup is reloaded.
      lblOfficerName.Text = String.Empty
      lblOfficerBadgeNumber.Text = String.Empty
      LoadOfficerTranslatedTextBox()

    End If
   End If
  End Sub
#End Region
#Region "Officer2Changed"
  Private Sub Officer2Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ttbOfficer2.ValueChanged
    If Not _loading Then

    ' Mirrors OfficerChanged for the second officer, using Officer2ID, its own labels and its own
    ' lookup.
    If Citation.Officer2ID > 0 Then
      Dim officer As cPartyOfficer = CourtGlobals.Globals.PartyOfficers.GetByID(Convert.ToInt32(ttbOfficer2.Value))
      If Not officer Is Nothing Then
        lblOfficer2Name.Text = officer.DisplayName
        lblOfficer2BadgeNumber.Text = officer.BadgeNumber
        If officer.AgencyID > 0 AndAlso Not Citation Is Nothing AndAlso Citation.AgencyID > 0 AndAlso officer.AgencyID <> Citation.AgencyID Then
          MessageBox.Show(String.Format("{0} does not belong to agency {1}", officer.DisplayName, CourtGlobals.Globals.PartyAgencies.Item(Citation.AgencyID).DisplayName), "Mismatched Officer/Agency", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        If Not officer.Active AndAlso Not _loading Then
          MessageBox.Show(String.Format("Selected Officer {0} is inactive.", officer.DisplayName), "Inactive Officer Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
      End If
      officer = Nothing
    Else
      lblOfficer2Name.Text = String.Empty
      lblOfficer2BadgeNumber.Text = String.Empty
      LoadOfficer2TranslatedTextBox()
    End If
   End If
  End Sub
#End Region


#Region "Interface Methods and Properties"

#Region "BringToFront"
  ''' <summary>
  ''' These Shadows members pass the base control's behaviour through the ICitationControl interface
  ''' so the host can drive the grid without knowing its type.
  ''' </summary>
  Public Shadows Sub BringToFront() Implements Business.ICitationControl.BringToFront
    MyBase.BringToFront()
  End Sub
#End Region
#Region "Dispose"
  Public Shadows Sub Dispose() Implements Business.ICitationControl.Dispose
    MyBase.Dispose()
  End Sub
#End Region
#Region "Enabled Property"
  Public Shadows Property Enabled As Boolean Implements ICitationControl.Enabled
    Get
      Return MyBase.Enabled
    End Get
    Set(value As Boolean)
      MyBase.Enabled = value
    End Set
  End Property
#End Region
#Region "Focus"
  Public Shadows Sub Focus() Implements Business.ICitationControl.Focus
    MyBase.Focus()
  End Sub
#End Region

#Region "Populate"

  ''' <summary>
  ''' Populate only refills the boxes from the current citation.
  ''' </summary>
  Public Shadows Sub Populate() Implements Business.ICitationControl.Populate

    FillCitationFields()
  End Sub
#End Region

#End Region

#Region "txtActualSpeed_Validating"
  Private Sub txtActualSpeed_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtActualSpeed.Validating
    If Not Citation Is Nothing Then
      ' CIntFromObj turns the typed text into the stored speed before the speed prompt check runs;
      ' the posted speed handler follows the same order.
      Citation.ActualSpeed = CIntFromObj(txtActualSpeed.Text)
      CheckForSpeedPrompt()
    End If
  End Sub
#End Region
#Region "txtPostedSpeed_Validating"
  Private Sub txtPostedSpeed_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtPostedSpeed.Validating
    If Not Citation Is Nothing Then
      Citation.PostedSpeed = CIntFromObj(txtPostedSpeed.Text)
      CheckForSpeedPrompt()
    End If
  End Sub
#End Region


#Region "ttbAgency_ValueChanged"
  Private Sub ttbAgency_ValueChanged(sender As Object, e As System.EventArgs) Handles ttbAgency.ValueChanged
    ' A new agency changes what the two officer lookups and the jurisdiction lookup offer, so all
    ' three are reloaded.
    LoadOfficerTranslatedTextBox()
    LoadOfficer2TranslatedTextBox()
    SetupJurisdictionTranslation()
  End Sub
#End Region
  Private Sub SetupJurisdictionTranslation()
    Dim lockdown As Boolean = False
    ' When the citation's court type has a default jurisdiction, the jurisdiction box is disabled
    ' and lists every jurisdiction; otherwise it is enabled.
    If Not Citation Is Nothing AndAlso Not Citation.CourtType Is Nothing AndAlso Citation.CourtType.DefaultJurisdictionID > 0 Then
      lockdown = True
      ttbJurisdiction.Enabled = False
    Else
      ttbJurisdiction.Enabled = True

    End If
    ' The agency comes from the box value, so the agency filter follows what is shown even before
    ' the citation is updated.
    Dim agency As cPartyAgency = CourtGlobals.Globals.PartyAgencies.Item(CIntFromObj(ttbAgency.Value))
    With ttbJurisdiction
      .FENRIZASelectedObject = Citation
      .FENRIZAValueFieldName = "JurisdictionID"
      .SetTranslationFromFieldDefaults()
      ' An unlocked box with a known agency offers only that agency's jurisdictions; otherwise it
      ' offers the global list.
      If Not agency Is Nothing AndAlso Not lockdown Then
        .FENRIZADisplayClassObject = agency.Jurisdictions
      Else
        .FENRIZADisplayClassObject = CourtGlobals.Globals.Jurisdictions
      End If
      ' Init is called last, after the selected object, value field, translation and list have all
      ' been set.
      .Init()
    End With
    ' A citation with no jurisdiction yet gets one from cCourtType.DetermineJurisdiction, using
    ' the agency and court type; an existing jurisdiction is never overwritten here.
    If Not Citation Is Nothing AndAlso Citation.JurisdictionID = 0 Then
      Citation.JurisdictionID = cCourtType.DetermineJurisdiction(CIntFromObj(ttbAgency.Value), Citation.JurisdictionID, Citation.CourtType, Citation.GlobalClass)
    End If
  End Sub

End Class
