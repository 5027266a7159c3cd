' Moves a citation between the grid's input controls and its Citation object, and applies template
' rules along the way. SaveCitation can first run the shared CitationValid check. That check calls
' ValidateField for each required template field and may fill blanks through SetDefaultValue.
' SaveCitation then normalizes the typed time with GetValidTimeFromSomethingRidiculous, copies the
' controls into Citation, saves it and raises SetPreviousCitation. The injury check boxes and the
' speed check raise prompt events that carry a case event ID from settings, or 0 when the
' condition no longer holds; they stay quiet while _loading or _filling is set, and the focus
' highlight is skipped while _loading is set.
Imports System.Text
Imports CourtGlobals
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports C1.Win.C1FlexGrid

Partial Public Class ucCitationGrid
    Inherits System.Windows.Forms.UserControl
    Implements FENRIZA.Court.Business.ICitationControl

    'events for when the serious and fatal injury flags are checked.
    Public Event PromptForEventSerious(ByVal nCaseID As Integer, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Each prompt event passes a case event ID from Globals.Settings when its condition holds and
    ''' 0 when it does not, and every raise in this class passes EventArgs.Empty as e.
    ''' </summary>
    Public Event PromptForEventFatal(ByVal nCaseID As Integer, ByVal e As System.EventArgs)
    Public Event PromptForEventSpeed(ByVal nCaseID As Integer, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Calls both check box handlers and the speed check directly, without waiting for a
    ''' CheckedChanged, so the prompts are raised for the current values. The guards inside each one
    ''' still apply, so nothing is raised while loading, filling or disposing, when In_Case is set,
    ''' or when no citation is attached.
    ''' </summary>
    Private Sub SetEventRequired()
        chkSeriousInjury_CheckedChanged(chkSeriousInjury, EventArgs.Empty)
        chkFatalInjury_CheckedChanged(chkFatalInjury, EventArgs.Empty)
        CheckForSpeedPrompt()
    End Sub
    Private Sub chkSeriousInjury_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSeriousInjury.CheckedChanged
        ' Unchecking raises the event with 0 instead of the configured serious injury ID, so a
        ' listener always hears about both states.
        If Not _loading AndAlso Not _filling AndAlso Not Me.Disposing AndAlso Not In_Case AndAlso Not Citation Is Nothing Then
            If chkSeriousInjury.Checked Then
                RaiseEvent PromptForEventSerious(Globals.Settings.CitationCaseEventRequired_SeriousInjury, EventArgs.Empty)
            Else
                RaiseEvent PromptForEventSerious(0, EventArgs.Empty)
            End If
        End If
    End Sub
    Private Sub chkFatalInjury_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkFatalInjury.CheckedChanged
        ' Same guard and check or uncheck pattern as the serious injury handler, using the fatal
        ' injury case event setting.
        If Not _loading AndAlso Not _filling AndAlso Not Me.Disposing AndAlso Not In_Case AndAlso Not Citation Is Nothing Then
            If chkFatalInjury.Checked Then
                RaiseEvent PromptForEventFatal(Globals.Settings.CitationCaseEventRequired_FatalInjury, EventArgs.Empty)
            Else
                RaiseEvent PromptForEventFatal(0, EventArgs.Empty)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Raises PromptForEventSpeed only when the citation's statute is found in Globals.Statutes,
    ''' that statute requires speeds, and both speeds are above zero. If any of these fails, no
    ''' event is raised at all, so an earlier speed prompt is not reset here.
    ''' </summary>
    Private Sub CheckForSpeedPrompt()
        If Not _loading AndAlso Not _filling AndAlso Not Me.Disposing AndAlso Not In_Case AndAlso Not Citation Is Nothing Then
            If Citation.StatuteID > 0 Then
                Dim oStatute As cStatute = (From x As cStatute In Globals.Statutes Where x.StatuteID = Citation.StatuteID).FirstOrDefault
                If Not oStatute Is Nothing Then
                    If oStatute.RequireSpeeds Then
                        If Citation.ActualSpeed > 0 AndAlso Citation.PostedSpeed > 0 Then
                            ' The difference is absolute, so being under the posted speed counts
                            ' as well. Example: posted 55 and actual 80 give 25; with a configured
                            ' amount of 20 the event carries the speed case event ID. Actual 70
                            ' gives 15 and raises 0, and a difference exactly equal to the amount
                            ' also raises 0.
                            If Math.Abs(Citation.ActualSpeed - Citation.PostedSpeed) > Globals.Settings.Citation_SpeedDifference_GreaterThanAmount Then
                                RaiseEvent PromptForEventSpeed(Globals.Settings.Citation_SpeedDifference_CaseEventRequirement, EventArgs.Empty)
                            Else
                                'set to zero instead of returning
                                RaiseEvent PromptForEventSpeed(0, EventArgs.Empty)
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub FocusControl(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCitationNumber.Enter, ttbAgency.Enter, ttbJurisdiction.Enter, ttbOfficer.Enter, ttbOfficer2.Enter, ttbState.Enter, dtpViolationDate.Enter, _
        chkAgressiveDriver.Enter, chkCommercialVehicle.Enter, chkCompanionCitation.Enter, chkConstructionZone.Enter, chkCrash.Enter, chkCriminalCourtRequired.Enter, chkDLSeized.Enter, chkDUILicenseSurrendered.Enter, chkDUIRefused.Enter, _
        chkDUITemporaryPermitEligible.Enter, chkDirectionE.Enter, chkDirectionN.Enter, chkDirectionS.Enter, chkDirectionW.Enter, chkFatalInjury.Enter, chkHazardousMaterials.Enter, chkInfractionCourtRequired.Enter, chkInjury.Enter, _
        chkMotorcycle.Enter, chkOfficerDeliveryVerification.Enter, chkOfficerReExam.Enter, chkPropertyDamage.Enter, chkSchoolZone.Enter, chkSeriousInjury.Enter, chkSixteenPassengerVehicle.Enter, chkViolationDUI.Enter, _
        ittbVehicleColor.Enter, ittbVehicleMake.Enter, ittbVehicleStyle.Enter, luMethodOfArrest.Enter, luViolation.Enter, txtActualSpeed.Enter, txtAdditionalAlcoholLevel.Enter, txtAlcoholLevel.Enter, txtCheckDigit.Enter, txtDLNumber.Enter, _
        txtDUILicenseNotSurrenderedReason.Enter, txtDUITemporaryPermitNotEligibleReason.Enter, txtDistanceFeet.Enter, txtDistanceMiles.Enter, txtOfNode.Enter, txtOfficer2Information.Enter, txtOfficerInformation.Enter, txtOtherComments.Enter, _
        txtPostedSpeed.Enter, txtPropertyDamageAmount.Enter, txtRoadType.Enter, txtSpeedMeasurementDevice.Enter, txtVehicleTagExpirationYear.Enter, txtVehicleTagNumber.Enter, txtVehicleTrailerTagNumber.Enter, txtVehicleYear.Enter, _
        txtViolationLocation.Enter, txtViolationTime.Enter
        ' Returns at once during loading, so focus changes made in code neither recolor controls
        ' nor raise HilightSection.
        If _loading Then Exit Sub
        If Not sender Is Nothing AndAlso Not DirectCast(sender, Control).IsDisposed AndAlso Not DirectCast(sender, Control).Disposing Then
            If TypeOf sender Is TextBox Then
                ' Selecting all the text lets typing replace the whole old value on entry.
                DirectCast(sender, TextBox).SelectAll()
            End If

            DirectCast(sender, Control).BackColor = Color.LemonChiffon

            ' Controls without a Tag still get the color but raise no event. The Tag is the same
            ' string that ValidateField compares with a template object's
            ' FieldTableNameDotFieldName.
            If Not DirectCast(sender, Control).Tag Is Nothing Then RaiseEvent HilightSection(DirectCast(sender, Control).Tag.ToString.Trim, e)
        End If
    End Sub

#Region "CitationControlMethods"

    ''' <summary>
    ''' Saves without validation and discards the error text. It returns False only when no citation
    ''' is attached; otherwise it returns the overload's result.
    ''' </summary>
    Public Function SaveCitation() As Boolean Implements ICitationControl.SaveCitation
        If Not Citation Is Nothing Then
            Return SaveCitation(False, String.Empty)
        End If
        Return False
    End Function
    ''' <summary>
    ''' Returns True without saving when the control has not finished loading, or when there is no
    ''' citation or it is deleted. Returns False with serrors set when validation finds empty
    ''' required fields or the time text cannot be converted. Otherwise it copies the controls into
    ''' Citation, saves it and returns True. When validating, serrors is overwritten even on
    ''' success, with the empty result.
    ''' </summary>
    Public Function SaveCitation(ByVal bValidate As Boolean, ByRef serrors As String) As Boolean

        If _loaded = False Then Return True

        If Citation Is Nothing OrElse Citation.IsDeleted Then Return True

        If bValidate Then
            'make any changes to the CitationValid function....it's now shared.
            serrors = ucCitationGrid.CitationValid(Me, Globals.Templates.GetByTemplateID(Citation.TemplateID))
            ' CitationValid may already have filled empty required controls with template
            ' defaults, so only fields that are still empty are reported. If GetByTemplateID
            ' yields Nothing, CitationValid returns an empty string and validation passes.
            If serrors.Trim.Length > 0 Then
                serrors = String.Format("Some fields are missing data.{0}{1}", ControlChars.Lf, serrors)
                Return False
            End If
        End If

        With Citation
            If dtpViolationDate.Value > Date.MinValue Then
                ' A time that cannot be parsed makes SaveCitation return False. This call also
                ' fills an empty time box with "12:00 AM", so the check below only matters when no
                ' date is set.
                Try
                    GetValidTimeFromSomethingRidiculous()
                    ' The date comes from the picker's short date and the time from the normalized
                    ' text, so typed 930p is stored as the picker's date at 9:30 PM.
                    .ViolationDate = Convert.ToDateTime(FENRIZALib.Conversion.CDateFromObj(dtpViolationDate.Value).ToShortDateString & " " & txtViolationTime.Text)
                Catch ex As Exception
                    serrors = String.Concat("Invalid Time (", txtViolationTime.Text, ")")
                    Return False
                End Try
            End If

            ' ViolationTime is stored as a full date-time. The time text is attached to the
            ' citation's ViolationDate when it has one, or to today's date otherwise, so only its
            ' time part carries what was entered. With no picker date the text has not been
            ' normalized, so raw input that Convert.ToDateTime cannot read fails here.
            If Not String.IsNullOrEmpty(txtViolationTime.Text) Then
                Dim normalDate As String = Nothing
                If .ViolationDate > Date.MinValue Then
                    normalDate = .ViolationDate.ToShortDateString
                Else
                    normalDate = Date.Now.ToShortDateString
                End If
                normalDate &= " " & txtViolationTime.Text

                ' A failure here returns before any other field is copied, but ViolationDate may
                ' already have been updated above.
                Try
                    .ViolationTime = Convert.ToDateTime(normalDate)
                Catch ex As Exception
                    serrors = String.Concat("Invalid Time (", txtViolationTime.Text, ")")
                    Return False
                End Try
            End If

            ' The speeds stored here are the values CheckForSpeedPrompt later compares.
            .ActualSpeed = FENRIZALib.Conversion.CIntFromObj(txtActualSpeed.Text)
            .AggressiveDriver = chkAgressiveDriver.Checked
            .AlcoholLevel = FENRIZALib.Conversion.CDecFromObj(txtAlcoholLevel.Text.Trim)
            .AdditionalAlcoholLevel = FENRIZALib.Conversion.CDecFromObj(txtAdditionalAlcoholLevel.Text.Trim)
            .CheckDigit = txtCheckDigit.Text
            .CitationNumber = txtCitationNumber.Text
            .CommercialVehicle = chkCommercialVehicle.Checked
            .CompanionCitation = chkCompanionCitation.Checked
            .Crash = chkCrash.Checked
            .DirectionE = chkDirectionE.Checked
            .DirectionN = chkDirectionN.Checked
            .DirectionS = chkDirectionS.Checked
            .DirectionW = chkDirectionW.Checked
            .DistanceFeet = FENRIZALib.Conversion.CIntFromObj(txtDistanceFeet.Text)
            .DistanceMiles = FENRIZALib.Conversion.CIntFromObj(txtDistanceMiles.Text)
            .DUILicenseNotSurrenderedReason = txtDUILicenseNotSurrenderedReason.Text
            .DUILicenseSurrendered = chkDUILicenseSurrendered.Checked
            .DUIRefused = chkDUIRefused.Checked
            .DUITemporaryPermitEligible = chkDUITemporaryPermitEligible.Checked
            .DUITemporaryPermitNotEligibleReason = txtDUITemporaryPermitNotEligibleReason.Text
            .FatalInjury = chkFatalInjury.Checked
            .HazardousMaterials = chkHazardousMaterials.Checked
            .Injury = chkInjury.Checked
            .OfficerInformation = txtOfficerInformation.Text
            .Officer2Information = txtOfficer2Information.Text
            .OfNode = FENRIZALib.Conversion.CIntFromObj(txtOfNode.Text)
            .OtherComments = txtOtherComments.Text
            .PostedSpeed = FENRIZALib.Conversion.CIntFromObj(txtPostedSpeed.Text)
            .PropertyDamage = chkPropertyDamage.Checked
            .PropertyDamageAmount = FENRIZALib.Conversion.CDecFromObj(txtPropertyDamageAmount.Text)
            .RoadType = txtRoadType.Text
            .Motorcycle = chkMotorcycle.Checked
            .SixteenPassengerVehicle = chkSixteenPassengerVehicle.Checked
            .OfficerReExam = chkOfficerReExam.Checked
            .DLSeized = chkDLSeized.Checked
            .OfficerDeliveryVerification = chkOfficerDeliveryVerification.Checked
            .SeriousInjury = chkSeriousInjury.Checked
            ' Every save sets the status to A, whatever it was before.
            .Status = "A"

            ' StatuteID and TemplateID are requested from event handlers only while they are still
            ' 0. An exception from the statute handler is ignored and leaves the value as it was,
            ' while one from the template handler falls back to template 1.
            If .StatuteID = 0 Then
                Try
                    RaiseEvent GetStatuteID(.StatuteID, EventArgs.Empty)
                Catch ex As Exception
                    'FailSilently, there are times that this may be called when the form is displaying the pending.
                End Try
            End If
            If .TemplateID = 0 Then
                Try
                    RaiseEvent GetTemplateID(.TemplateID, EventArgs.Empty)
                Catch ex As Exception
                    .TemplateID = 1
                End Try
            End If
            .ViolationLocation = txtViolationLocation.Text
            .VehicleColor = DirectCast(ittbVehicleColor, TextBox).Text
            .VehicleMake = DirectCast(ittbVehicleMake, TextBox).Text
            .VehicleStyle = DirectCast(ittbVehicleStyle, TextBox).Text

            ' A blank box becomes 0 before conversion, so an empty tag expiration year or vehicle
            ' year is stored as 0.
            .VehicleTagExpirationYear = FENRIZALib.Conversion.CIntFromObj(IIf(txtVehicleTagExpirationYear.Text.Trim.Length > 0, txtVehicleTagExpirationYear.Text, 0))
            .VehicleTagNumber = txtVehicleTagNumber.Text
            .VehicleTrailerTagNumber = txtVehicleTrailerTagNumber.Text
            .VehicleYear = FENRIZALib.Conversion.CIntFromObj(IIf(txtVehicleYear.Text.Trim.Length > 0, txtVehicleYear.Text, 0))
            ' VehicleState is assigned only when it differs from the box, so an unchanged state is
            ' not written again.
            If Not .VehicleState = ttbState.Text Then .VehicleState = ttbState.Text

            ' Each violation lookup code is also the name of a boolean field on the citation. The
            ' selected code's field is set True and every other listed code's field False, so at
            ' most one listed flag stays set. An empty selection clears them all, and codes that
            ' are empty or are not citation fields are skipped.
            For Each cb As cLookup In luViolation.Items
                If cb.Code.Length > 0 Then
                    If luViolation.SelectedCode.Length > 0 AndAlso luViolation.SelectedCode = cb.Code Then
                        If Citation.FieldExists(luViolation.SelectedCode) Then
                            Citation.FieldByName(luViolation.SelectedCode) = True
                        End If
                    Else
                        If Citation.FieldExists(cb.Code) Then
                            Citation.FieldByName(cb.Code) = False
                        End If
                    End If
                End If
            Next
            Dim nValue As Short
            ' The arrest method code must parse as a Short; a blank or non-numeric selection
            ' stores 0.
            If Short.TryParse(luMethodOfArrest.SelectedCode, nValue) Then
                Citation.MethodOfArrest = nValue
            Else
                Citation.MethodOfArrest = 0
            End If
            .ConstructionZone = chkConstructionZone.Checked
            .SchoolZone = chkSchoolZone.Checked
            .CriminalCourtAppearanceRequired = chkCriminalCourtRequired.Checked
            .InfractionCourtAppearanceRequired = chkInfractionCourtRequired.Checked
            .SpeedMeasuringDevice = txtSpeedMeasurementDevice.Text
            ' Save comes after every field has been copied, so one save writes all the control
            ' values together.
            .Save()

        End With

        ' Raised with the just-saved _citation only on the success path; none of the early returns
        ' above raise it.
        RaiseEvent SetPreviousCitation(_citation, System.EventArgs.Empty)

        Return True

    End Function


#End Region
    'Shared so that the office "save" code can check this as well.
    Public Shared Function CitationValid(ByVal pcontrol As Control, ByVal ptemplate As cTemplate) As String
        ' Returns an empty string when there is no control or template, and callers read that as
        ' valid. An unsupported control type returns CANNOT EVALUATE, which a length test treats
        ' as an error.
        If pcontrol Is Nothing OrElse ptemplate Is Nothing Then Return ""
        If Not TypeOf pcontrol Is ucCitationGrid AndAlso Not TypeOf pcontrol Is PTGQAGrid Then Return "CANNOT EVALUATE"

        Dim sbError As New StringBuilder
        Dim bok As Boolean = True
        Dim scurrentError As String = String.Empty
        ' Only required template objects are checked. For this grid, ValidateField matches each
        ' one against tagged panel controls. For a PTGQAGrid, the field's row for the first source
        ' object is looked up, a missing row is skipped, and the value in column 1 is tested.
        For Each oTemplateObject As cTemplateObject In ptemplate.TemplateObjects
            If oTemplateObject.IsRequired Then
                bok = True
                Select Case True
                    Case TypeOf pcontrol Is ucCitationGrid
                        scurrentError = ValidateField(oTemplateObject, DirectCast(pcontrol, ucCitationGrid))
                        If scurrentError.Length > 0 Then
                            sbError.AppendLine(scurrentError)
                        End If
                    Case TypeOf pcontrol Is PTGQAGrid
                        Dim pgrid As PTGQAGrid = DirectCast(pcontrol, PTGQAGrid)
                        Dim nRow As Integer = pgrid.FindRowByObjectFieldName(pgrid.SourceObjects(0), oTemplateObject.FieldName)
                        If nRow < 0 Then Continue For
                        scurrentError = FENRIZALib.Conversion.StringFromObject(pgrid.Rows(nRow).Item(1))
                        ' An empty cell gets the template default written in and the row
                        ' refreshed, and then the cell is read again. Only a value that is still
                        ' empty adds an error line naming the field's question.
                        If scurrentError.Length = 0 Then
                            bok = False
                            If oTemplateObject.DefaultValue.Trim.Length > 0 Then
                                pgrid.Rows(nRow).Item(1) = oTemplateObject.DefaultValue
                                pgrid.RefreshRow(nRow)
                                scurrentError = FENRIZALib.Conversion.StringFromObject(pgrid.Rows(nRow).Item(1))
                            End If
                            If scurrentError.Length > 0 Then bok = True
                            If bok = False Then
                                sbError.AppendLine(String.Format("Field {0} must have a value", oTemplateObject.FieldQuestion))
                            End If
                        End If
                    Case Else
                End Select
            End If
        Next


        ' Each failing field adds one line, so the result is either empty or a list separated by
        ' newlines.
        Return sbError.ToString
    End Function
    ''' <summary>
    ''' Applies a template default to an empty required control and reports through pValue the text
    ''' the control then has; ValidateField treats an empty pValue as still missing. Control types
    ''' not listed leave pValue unchanged.
    ''' </summary>
    Public Shared Sub SetDefaultValue(ByVal pTO As cTemplateObject, ByVal pControl As Control, ByRef pValue As String, ByVal pcitation As cCitation)
        Select Case True
            ' These two types are tested before TextBox, so they take their own branch even if
            ' they derive from it. The default is converted to the field's type and written into
            ' the citation field, and pValue is read from the control, which this method does not
            ' change.
            Case TypeOf pControl Is FENRIZAIndTranslatedTextBox
                If pcitation.FieldExists(pTO.FieldName) Then
                    pcitation.FieldByName(pTO.FieldName) = FENRIZALib.Conversion.StringToTypedObject(pTO.FieldType.Name, pTO.DefaultValue)
                End If
                pValue = DirectCast(pControl, FENRIZAIndTranslatedTextBox).Text
            Case TypeOf pControl Is DradaNo.FENRIZADateBox
                If pcitation.FieldExists(pTO.FieldName) Then
                    pcitation.FieldByName(pTO.FieldName) = FENRIZALib.Conversion.StringToTypedObject(pTO.FieldType.Name, pTO.DefaultValue)
                End If
                pValue = DirectCast(pControl, DradaNo.FENRIZADateBox).TextValue
            Case TypeOf pControl Is TextBox
                ' A plain TextBox gets the default directly, so pValue is the default itself.
                DirectCast(pControl, TextBox).Text = pTO.DefaultValue
                pValue = pTO.DefaultValue
            Case TypeOf pControl Is FENRIZA.Court.CourtControls.LookupComboBox
                Dim cb As FENRIZA.Court.CourtControls.LookupComboBox = DirectCast(pControl, FENRIZA.Court.CourtControls.LookupComboBox)
                ' The selection is the lookup in the combo's own group whose code equals the
                ' default, and pValue is the combo's display text afterwards.
                cb.SelectedItem = Globals.Lookups.GetByLookupGroupCode(cb.LookupGroup, pTO.DefaultValue)
                pValue = DirectCast(pControl, FENRIZA.Court.CourtControls.LookupComboBox).Text

        End Select
    End Sub
    ''' <summary>
    ''' Checks one required template field against the controls placed directly on pnlCitation whose
    ''' Tag equals the field's table-dot-field name, ignoring case. Controls nested inside
    ''' containers on that panel are not enumerated by Controls.
    ''' </summary>
    Public Shared Function ValidateField(ByVal ptemplateObject As cTemplateObject, ByVal pgrid As ucCitationGrid) As String
        Dim sbError As New StringBuilder
        Dim strText As String = String.Empty
        Dim bok As Boolean = True
        Dim nFound As Integer = 0
        For Each oControl As Control In pgrid.pnlCitation.Controls
            If Not oControl.Tag Is Nothing Then
                If String.Compare(oControl.Tag.ToString, ptemplateObject.FieldTableNameDotFieldName, True) = 0 Then
                    strText = String.Empty
                    Select Case True
                        Case TypeOf oControl Is FENRIZAIndTranslatedTextBox
                            strText = DirectCast(oControl, FENRIZAIndTranslatedTextBox).Text
                        Case TypeOf oControl Is DradaNo.FENRIZADateBox
                            ' A date box at Date.MinValue counts as empty.
                            If Not DirectCast(oControl, DradaNo.FENRIZADateBox).Value = Date.MinValue Then
                                strText = DirectCast(oControl, DradaNo.FENRIZADateBox).Value.ToShortDateString
                            Else
                                strText = String.Empty
                            End If
                        Case TypeOf oControl Is TextBox
                            strText = DirectCast(oControl, TextBox).Text
                        Case TypeOf oControl Is FENRIZA.Court.CourtControls.LookupComboBox
                            strText = DirectCast(oControl, FENRIZA.Court.CourtControls.LookupComboBox).Text
                        Case Else
                            'cannot handle this, move along.
                            strText = "DO NOT EVALUATE"
                    End Select
                    ' The sentinel for unknown control types skips the emptiness test, so such
                    ' controls never add an error.
                    If strText <> "DO NOT EVALUATE" AndAlso strText.Length = 0 Then
                        bok = False
                        If ptemplateObject.DefaultValue.Trim.Length > 0 Then
                            SetDefaultValue(ptemplateObject, oControl, strText, pgrid.Citation)
                        End If
                        If strText.Length > 0 Then bok = True
                        If bok = False Then
                            sbError.AppendLine(String.Format("Field {0} must have a value", ptemplateObject.FieldQuestion))
                        End If
                    End If
                    ' Counting stops after the second matching control, so a field is checked on
                    ' at most two controls and can add two lines for the same question.
                    nFound += 1
                    If nFound >= 2 Then Exit For
                End If
            End If
        Next

        Return sbError.ToString
    End Function

#Region "TimeValidation"

    ''' <summary>
    ''' Rewrites whatever is typed into txtViolationTime as h:mm AM or PM. The letters A, P and M,
    ''' the characters colon, dash, period and semicolon, and all spaces are removed, and the digits
    ''' left are read as HHMM. Leftover non-digits make Convert.ToInt32 throw, and each caller
    ''' catches that.
    ''' </summary>
    Private Sub GetValidTimeFromSomethingRidiculous()
        Dim strTime As String = txtViolationTime.Text.ToUpper
        Dim strDefaultReturn As String = String.Empty
        Dim nHour As Integer
        Dim nMinute As Integer
        Dim strAMPM As String = "AM"

        ' The test is greater than zero, so a P sets PM only when it is not the first character.
        ' Example: 930p gives PM and then the digits 930.
        If strTime.IndexOf("P") > 0 Then strAMPM = "PM"

        strTime = strTime.Replace("A", "").Replace("P", "").Replace("M", "").Trim

        strTime = strTime.Replace(":", "").Replace("-", "").Replace(".", "").Replace(";", "")


        Do While strTime.IndexOf("  ") > -1
            strTime = strTime.Replace("  ", "")
        Loop

        strTime = strTime.Replace(" ", "")

        ' Padding rules: three digits get a leading zero (930 becomes 0930), one digit becomes
        ' that hour with 00 minutes (9 becomes 0900), and two digits become hours with 00 minutes
        ' (11 becomes 1100). Four digits pass unchanged, and longer input is cut to its first four
        ' by the substrings below.
        Select Case strTime.Length
            Case 3
                strTime = strTime.PadLeft(4, "0"c)
            Case 1
                strTime = "0" & strTime.PadRight(3, "0"c)
            Case 2
                strTime = strTime.PadRight(4, "0"c)
        End Select

        ' An empty result leaves hour and minute at 0, which becomes 12:00 AM below.
        If strTime.Trim.Length > 0 Then
            nHour = Convert.ToInt32(strTime.Substring(0, 2))
            ' Minutes are not range-checked, so 0975 becomes 9:75, and Convert.ToDateTime in
            ' SaveCitation then rejects it.
            nMinute = Convert.ToInt32(strTime.Substring(2, 2))

        End If

        ' A 24-hour value forces PM even if AM was typed. "1745 AM" becomes "5:45 PM". A typed
        ' "1230" with no A or P becomes "12:30 PM".
        If nHour > 12 Then
            strAMPM = "PM"
            nHour = nHour - 12
        End If
        If nHour = 12 AndAlso txtViolationTime.Text.ToUpper.IndexOf("A") < 0 Then strAMPM = "PM"

        ' Hour 0 is shown as 12, so 0015 becomes 12:15 AM.
        If nHour = 0 Then nHour = 12

        strDefaultReturn = String.Format("{0}:{1} {2}", nHour.ToString, nMinute.ToString.PadLeft(2, "0"c), strAMPM)

        ' The normalized text is written back into the box, so the user sees the reformatted time
        ' and later conversions read this form.
        txtViolationTime.Text = strDefaultReturn

    End Sub


    ''' <summary>
    ''' Normalizes the time when the box is validated. On failure it only shows a message: the text
    ''' stays as typed and e.Cancel is not set, so focus still moves on.
    ''' </summary>
    Private Sub txtViolationTime_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtViolationTime.Validating
        Try
            GetValidTimeFromSomethingRidiculous()
        Catch ex As Exception

            MessageBox.Show(String.Concat("Invalid Time (", txtViolationTime.Text, ")"), "Invalid Time", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

#End Region


End Class
