' The delegates of ucCitationGrid's shared events and the answers of its citation number check,
' as the grid, the wizard and the case screens raise, handle and compare them; and how the grid
' binds its lookup boxes and shows a citation in its fields, which SaveCitation reads back.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports FENRIZALib.Conversion

Public Delegate Sub NextStepEventHandler(ByVal sender As Object, ByVal e As EventArgs)
Public Delegate Sub PreviousStepEventHandler(ByVal sender As Object, ByVal e As EventArgs)
Public Delegate Sub FocusNextStepEventHandler(ByVal sender As Object, ByVal e As EventArgs)
Public Delegate Sub SetPreviousCitationEventHandler(ByVal sender As Object, ByVal e As EventArgs)
''' <summary>The handler writes the statute ID into sender.</summary>
Public Delegate Sub GetStatuteIDEventHandler(ByRef sender As Integer, ByVal e As EventArgs)
Public Delegate Sub GetTemplateIDEventHandler(ByVal sender As Object, ByVal e As EventArgs)

Partial Public Class ucCitationGrid

    Public Enum CitationNumberValidationAnswer
        ValidNewCitation
        Ignore
        CouldNotValidate
        Cancel
        ZeroLengthNoActionNecessary
        UseCitationFromOtherCase
        CreateNewCitationWithCitationNumber
        UseUnassignedCitation
        RevertCitationNumber
        ChangeInOtherCase
        Add_NoCopy
        Add_CopyNumber
        Add_CopyAll
        CopyPreviousValues
    End Enum

    ''' <summary>True while the fields are set from code, so that their handlers let them be.</summary>
    Private _loading As Boolean = False

    ''' <summary>
    ''' Binds the lookup boxes to the citation: agency, officers and jurisdiction by ID, the
    ''' vehicle's state, colour, make and style by their lookup codes.
    ''' </summary>
    Private Sub InitializeTranslatedTextBoxes()
        With ttbAgency
            .FENRIZASelectedObject = Citation
            .FENRIZADisplayClassObject = CourtGlobals.Globals.PartyAgencies
            .FENRIZAValueFieldName = "AgencyID"
            .SetTranslationFromFieldDefaults()
            .Init()
        End With
        LoadOfficerTranslatedTextBox()
        LoadOfficer2TranslatedTextBox()
        SetupJurisdictionTranslation()
        For Each ttb As FENRIZAIndTranslatedTextBox In New FENRIZAIndTranslatedTextBox() {ttbState, ittbVehicleColor, ittbVehicleMake, ittbVehicleStyle}
            ttb.FENRIZASelectedObject = Citation
            ttb.FENRIZADisplayClassObject = CourtGlobals.Globals.Lookups
            ttb.FENRIZAValueFieldName = ttb.Tag.ToString.Substring(ttb.Tag.ToString.IndexOf(".") + 1)
            ttb.SetTranslationFromFieldDefaults()
            ttb.Init()
        Next
    End Sub

    ''' <summary>
    ''' Shows a citation in the fields: pcitation when given (a previous citation to copy from,
    ''' whose number and check digit are not copied), else the grid's own citation; with neither,
    ''' the fields are emptied.
    ''' </summary>
    Public Sub FillCitationFields(Optional ByVal pcitation As cCitation = Nothing)
        Dim c As cCitation = If(pcitation, Citation)
        Dim wasLoading As Boolean = _loading
        _filling = True
        _loading = True
        Try
            If c Is Nothing Then
                For Each ctl As Control In pnlCitation.Controls
                    If TypeOf ctl Is CheckBox Then
                        DirectCast(ctl, CheckBox).Checked = False
                    ElseIf TypeOf ctl Is TextBox Then
                        ctl.Text = String.Empty
                    End If
                Next
                dtpViolationDate.Value = Date.MinValue
                Return
            End If
            If Citation IsNot Nothing Then
                txtCitationNumber.Text = Citation.CitationNumber
                txtCheckDigit.Text = Citation.CheckDigit
            End If
            InitializeTranslatedTextBoxes()
            ' The lookup boxes write what they show back into the grid's citation.
            ttbAgency.Value = c.AgencyID
            ttbState.Value = c.VehicleState
            ittbVehicleColor.Value = c.VehicleColor
            ittbVehicleMake.Value = c.VehicleMake
            ittbVehicleStyle.Value = c.VehicleStyle
            dtpViolationDate.Value = c.ViolationDate
            txtViolationTime.Text = If(c.ViolationTime > Date.MinValue, c.ViolationTime.ToShortTimeString, String.Empty)
            txtActualSpeed.Text = NumberText(c.ActualSpeed)
            txtPostedSpeed.Text = NumberText(c.PostedSpeed)
            txtAlcoholLevel.Text = NumberText(c.AlcoholLevel)
            txtAdditionalAlcoholLevel.Text = NumberText(c.AdditionalAlcoholLevel)
            txtDistanceFeet.Text = NumberText(c.DistanceFeet)
            txtDistanceMiles.Text = NumberText(c.DistanceMiles)
            txtOfNode.Text = c.OfNode.ToString
            txtPropertyDamageAmount.Text = NumberText(c.PropertyDamageAmount)
            txtVehicleTagExpirationYear.Text = NumberText(c.VehicleTagExpirationYear)
            txtVehicleYear.Text = NumberText(c.VehicleYear)
            txtDUILicenseNotSurrenderedReason.Text = c.DUILicenseNotSurrenderedReason
            txtDUITemporaryPermitNotEligibleReason.Text = c.DUITemporaryPermitNotEligibleReason
            txtOfficerInformation.Text = c.OfficerInformation
            txtOfficer2Information.Text = c.Officer2Information
            txtOtherComments.Text = c.OtherComments
            txtRoadType.Text = c.RoadType
            txtSpeedMeasurementDevice.Text = c.SpeedMeasuringDevice
            txtViolationLocation.Text = c.ViolationLocation
            txtVehicleTagNumber.Text = c.VehicleTagNumber
            txtVehicleTrailerTagNumber.Text = c.VehicleTrailerTagNumber
            txtDLNumber.Text = _DLNumber
            chkAgressiveDriver.Checked = c.AggressiveDriver
            chkCommercialVehicle.Checked = c.CommercialVehicle
            chkCompanionCitation.Checked = c.CompanionCitation
            chkConstructionZone.Checked = c.ConstructionZone
            chkCrash.Checked = c.Crash
            chkCriminalCourtRequired.Checked = c.CriminalCourtAppearanceRequired
            chkDirectionE.Checked = c.DirectionE
            chkDirectionN.Checked = c.DirectionN
            chkDirectionS.Checked = c.DirectionS
            chkDirectionW.Checked = c.DirectionW
            chkDLSeized.Checked = c.DLSeized
            chkDUILicenseSurrendered.Checked = c.DUILicenseSurrendered
            chkDUIRefused.Checked = c.DUIRefused
            chkDUITemporaryPermitEligible.Checked = c.DUITemporaryPermitEligible
            chkFatalInjury.Checked = c.FatalInjury
            chkHazardousMaterials.Checked = c.HazardousMaterials
            chkInfractionCourtRequired.Checked = c.InfractionCourtAppearanceRequired
            chkInjury.Checked = c.Injury
            chkMotorcycle.Checked = c.Motorcycle
            chkOfficerDeliveryVerification.Checked = c.OfficerDeliveryVerification
            chkOfficerReExam.Checked = c.OfficerReExam
            chkPropertyDamage.Checked = c.PropertyDamage
            chkSchoolZone.Checked = c.SchoolZone
            chkSeriousInjury.Checked = c.SeriousInjury
            chkSixteenPassengerVehicle.Checked = c.SixteenPassengerVehicle
            chkViolationDUI.Checked = c.ViolationDUI
            luMethodOfArrest.SelectedCode = If(c.MethodOfArrest > 0, c.MethodOfArrest.ToString, String.Empty)
            ' The violation is the lookup code whose citation field is set, as SaveCitation sets it.
            luViolation.SelectedCode = String.Empty
            For Each cb As cLookup In luViolation.Items
                If cb.Code.Length > 0 AndAlso c.FieldExists(cb.Code) AndAlso CBoolFromObj(c.FieldByName(cb.Code)) Then
                    luViolation.SelectedCode = cb.Code
                    Exit For
                End If
            Next
        Finally
            _filling = False
            _loading = wasLoading
        End Try
    End Sub

    Private Shared Function NumberText(ByVal pValue As Object) As String
        Dim lValue As Decimal = CDecFromObj(pValue)
        Return If(lValue = 0, String.Empty, lValue.ToString)
    End Function

End Class
