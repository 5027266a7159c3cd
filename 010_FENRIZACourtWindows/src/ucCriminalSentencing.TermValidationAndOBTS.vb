' Handles the term-length part of the criminal sentencing control. It copies judgement terms onto
' the charge sentence, checks and converts the year, month and day boxes of each term, and opens
' the sentence-status dialog and the DL suspension date controls. Each Days, Months or Years box's
' Validating handler finds its two sibling boxes by swapping the suffix in its own name and probes
' all three for decimal overflow. It then sends the trio either to the credit-time-served
' calculation, which stores a total in hours on ClassObject, or to the sentence calculation, which
' stores normalized OBTS years, months and days on CaseCharge. All conversions treat a year as 360
' days and a month as 30 days.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Business.cBaseCase
Imports FENRIZA.Court.Business.cCaseCharge
Imports FENRIZA.Court.Business.cFelonyCase
Imports FENRIZA.Court.Business.cGuiltyPlea
Imports FENRIZA.Court.Business.cCivilTrafficCase
Imports FENRIZA.Court.Business.cLookup
Imports FENRIZA.Court.Business.cNoPhotoArrested
Imports FENRIZA.SharedRemoting.FENRIZABaseClassCollection(Of FENRIZA.Court.Business.cLookup)
Imports FENRIZA.Court.Business.cCaseChargeSentenceFee
Imports FENRIZA.Court.Business.cCaseChargeSentenceFineCost
Imports FENRIZA.DradaNo
Imports FENRIZA.SharedRemoting.FENRIZASharedObjError
Imports FENRIZA.Court.Business.cCaseChargeSentence
Imports System.ComponentModel
Imports FENRIZA.Court.Business.cSentencing
Imports FENRIZALib.Conversion

Partial Public Class ucCriminalSentencing
    Inherits FENRIZABaseSingleUC
    Implements ISentencing


    ''' <summary>
    ''' Copies one judgement term onto CaseChargeSentence, choosing the target fields by the term's
    ''' type. Save runs after every call, so even a term type with no Case arm still triggers a
    ''' save.
    ''' </summary>
    Private Sub ParseJudgementTerm_CaseChargeSentence(ByVal j As cInCourtJudgementTerm)
        With CaseChargeSentence
            Select Case j.TermType
                Case cInCourtJudgementTerm.eTermType.CommunityControl
                    .CommunityControlDays = j.Days
                    .CommunityControlMonths = j.Months
                    .CommunityControlYears = j.Years
                    .CommunityServiceHours = j.Hours
                    .CostOfSupervisionRate = j.Cost
                    ' The county arrives as a name, so it is looked up by CountyName in
                    ' Globals.Counties and that county's OBTSCode is stored as an integer. The
                    ' name must match a listed county and the code must be numeric, or this line
                    ' throws.
                    .CountyOfSupervision = Convert.ToInt32(CType(Globals.Counties.GetItemByFieldValue("CountyName", j.County), cCounty).OBTSCode)
                Case cInCourtJudgementTerm.eTermType.MaxConfinement
                    ' Both confinement arms write ConfinementTypeCode, so whichever of max or min
                    ' is parsed last decides its value.
                    .ConfinementTypeCode = j.TypeCode
                    .MaxConfinementCode = j.Code
                    .MaxConfinementDays = j.Days
                    .MaxConfinementMonths = j.Months
                    .MaxConfinementYears = j.Years
                Case cInCourtJudgementTerm.eTermType.MinConfinement
                    .ConfinementTypeCode = j.TypeCode
                    .MinConfinementCode = j.Code
                    .MinConfinementDays = j.Days
                    .MinConfinementMonths = j.Months
                    .MinConfinementYears = j.Years
                Case cInCourtJudgementTerm.eTermType.CreditTimeServed
                    .CreditTimeServedCode = j.Code
                    .CreditTimeServedDays = j.Days
                    .CreditTimeServedMonths = j.Months
                    .CreditTimeServedYears = j.Years
                Case cInCourtJudgementTerm.eTermType.LicenseRestricted
                    .LicenseRestrictedCode = j.Code
                    .LicenseRestrictedDays = j.Days
                    .LicenseRestrictedMonths = j.Months
                    .LicenseRestrictedYears = j.Years
                Case cInCourtJudgementTerm.eTermType.LicenseSuspended
                    .LicenseSuspendedCode = j.Code
                    .LicenseSuspendedDays = j.Days
                    .LicenseSuspendedMonths = j.Months
                    .LicenseSuspendedYears = j.Years
                Case cInCourtJudgementTerm.eTermType.DrugTrafficking
                    .DrugTraffickingTermDays = j.Days
                    .DrugTraffickingTermMonths = j.Months
                    .DrugTraffickingTermYears = j.Years
                Case cInCourtJudgementTerm.eTermType.Probation
                    .ProbationLengthCode = j.Code
                    .ProbationTypeCode = j.TypeCode
                    .ProbationLengthDays = j.Days
                    .ProbationLengthMonths = j.Months
                    .ProbationLengthYears = j.Years
                Case cInCourtJudgementTerm.eTermType.SuspendConfinement
                    .SuspendConfinementDays = j.Days
                    .SuspendConfinementMonths = j.Months
                    .SuspendConfinementYears = j.Years
            End Select
            .Save()
        End With
    End Sub


    ''' <summary>
    ''' Remembers which sentence date picker was just left, so the PropertyChanged handler below
    ''' knows which single control to refresh from the class object.
    ''' </summary>
    Private Sub Control_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    ptdSentenceEffectiveDate.Leave, _
    ptdSentenceImposedDate.Leave

        If TypeOf sender Is Control Then
            _lastFocusedControl = sender
        End If

    End Sub

    Private Sub ClassObject_ValueChangedByThisControl(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles _ClassObject.PropertyChanged

        ' Only the control recorded on leave is reloaded, and the field is cleared at once. Later
        ' property changes that do not follow a date-picker leave therefore reload nothing.
        If Not _lastFocusedControl Is Nothing Then
            FenrizaClassAssigner1.Reload(_lastFocusedControl)
            _lastFocusedControl = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Runs when any term's Days box is validated. e.Cancel is never set, so a bad value is only
    ''' reported and focus still moves on.
    ''' </summary>
    Private Sub TextBoxDays_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles _
    txtLicenseRestrictedDays.Validating, _
    txtCreditTimeServedDays.Validating, _
    txtMinConfinementDays.Validating, _
    txtLicenseSuspendedDays.Validating, _
    txtProbationLengthDays.Validating, _
    txtCommunityControlDays.Validating, _
    txtMaxConfinementDays.Validating, _
    txtDrugTraffickingTermDays.Validating, _
    txtSuspendConfinementDays.Validating

        Try
            Dim tTextBoxDays, tTextBoxMonths, tTextBoxYears As System.Windows.Forms.TextBox
            tTextBoxDays = sender
            ' Siblings are found by name under the same parent: txtMaxConfinementDays leads to
            ' txtMaxConfinementMonths and txtMaxConfinementYears. If a sibling is missing or
            ' renamed, TryCast gives Nothing, the next lines fail, and the general Catch reports
            ' it.
            tTextBoxMonths = TryCast(tTextBoxDays.Parent.Controls(tTextBoxDays.Name.Replace("Days", "Months")), System.Windows.Forms.TextBox)
            tTextBoxYears = TryCast(tTextBoxDays.Parent.Controls(tTextBoxDays.Name.Replace("Days", "Years")), System.Windows.Forms.TextBox)

            ' These conversions keep no result. They only make text that IsNumeric accepts but
            ' that is too large for Decimal raise OverflowException, which is caught below before
            ' any calculation runs.
            If tTextBoxYears.Text.Trim.Length > 0 AndAlso IsNumeric(tTextBoxYears.Text) Then Dim dNum As Decimal = Convert.ToDecimal(tTextBoxYears.Text)
            If tTextBoxMonths.Text.Trim.Length > 0 AndAlso IsNumeric(tTextBoxMonths.Text) Then Dim dNum As Decimal = Convert.ToDecimal(tTextBoxMonths.Text)
            If tTextBoxDays.Text.Trim.Length > 0 AndAlso IsNumeric(tTextBoxDays.Text) Then Dim dNum As Decimal = Convert.ToDecimal(tTextBoxDays.Text)

            ' Credit time served is stored as a total of hours, while every other term is stored
            ' as OBTS year, month and day fields, so the trio is routed by this box's name.
            If tTextBoxDays.Name = "txtCreditTimeServedDays" Then
                CalculateOBTSServedValues(tTextBoxYears, tTextBoxMonths, tTextBoxDays)
            Else
                CalculateOBTSSentenceValues(tTextBoxYears, tTextBoxMonths, tTextBoxDays)
            End If
        Catch ex As OverflowException
            ' The Days handler passes 0 here, the Months handler 1 and the Years handler 2.
            ShowTextOverflowErrorMsg(0)
        Catch ex As Exception
            ShowError(ex, "")
        End Try


    End Sub

    ''' <summary>
    ''' Same steps as the Days handler, starting from a Months box and finding the Days and Years
    ''' siblings from its name.
    ''' </summary>
    Private Sub TextBoxMonths_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles _
    txtLicenseRestrictedMonths.Validating, _
    txtCreditTimeServedMonths.Validating, _
    txtMinConfinementMonths.Validating, _
    txtLicenseSuspendedMonths.Validating, _
    txtProbationLengthMonths.Validating, _
    txtCommunityControlMonths.Validating, _
    txtMaxConfinementMonths.Validating, _
    txtDrugTraffickingTermMonths.Validating, _
    txtSuspendConfinementMonths.Validating

        Try
            Dim tTextBoxDays, tTextBoxMonths, tTextBoxYears As System.Windows.Forms.TextBox
            tTextBoxMonths = sender
            tTextBoxDays = TryCast(tTextBoxMonths.Parent.Controls(tTextBoxMonths.Name.Replace("Months", "Days")), System.Windows.Forms.TextBox)
            tTextBoxYears = TryCast(tTextBoxMonths.Parent.Controls(tTextBoxMonths.Name.Replace("Months", "Years")), System.Windows.Forms.TextBox)

            If tTextBoxYears.Text.Trim.Length > 0 AndAlso IsNumeric(tTextBoxYears.Text) Then Dim dNum As Decimal = Convert.ToDecimal(tTextBoxYears.Text)
            If tTextBoxMonths.Text.Trim.Length > 0 AndAlso IsNumeric(tTextBoxMonths.Text) Then Dim dNum As Decimal = Convert.ToDecimal(tTextBoxMonths.Text)
            If tTextBoxDays.Text.Trim.Length > 0 AndAlso IsNumeric(tTextBoxDays.Text) Then Dim dNum As Decimal = Convert.ToDecimal(tTextBoxDays.Text)

            If tTextBoxMonths.Name = "txtCreditTimeServedMonths" Then
                CalculateOBTSServedValues(tTextBoxYears, tTextBoxMonths, tTextBoxDays)
            Else
                CalculateOBTSSentenceValues(tTextBoxYears, tTextBoxMonths, tTextBoxDays)
            End If

        Catch ex As OverflowException
            ShowTextOverflowErrorMsg(1)
        Catch ex As Exception
            ShowError(ex, "")
        End Try

    End Sub

    ''' <summary>
    ''' Same steps as the Days handler, starting from a Years box; its name also decides the routing
    ''' below.
    ''' </summary>
    Private Sub TextBoxYears_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles _
    txtLicenseRestrictedYears.Validating, _
    txtCreditTimeServedYears.Validating, _
    txtMinConfinementYears.Validating, _
    txtProbationLengthYears.Validating, _
    txtLicenseSuspendedYears.Validating, _
    txtMaxConfinementYears.Validating, _
    txtCommunityControlYears.Validating, _
    txtSuspendConfinementYears.Validating, _
    txtDrugTraffickingTermYears.Validating
        Try
            Dim tTextBoxDays, tTextBoxMonths, tTextBoxYears As System.Windows.Forms.TextBox

            tTextBoxYears = sender
            tTextBoxMonths = TryCast(tTextBoxYears.Parent.Controls(tTextBoxYears.Name.Replace("Years", "Months")), System.Windows.Forms.TextBox)
            tTextBoxDays = TryCast(tTextBoxYears.Parent.Controls(tTextBoxYears.Name.Replace("Years", "Days")), System.Windows.Forms.TextBox)
            If tTextBoxYears.Text.Trim.Length > 0 AndAlso IsNumeric(tTextBoxYears.Text) Then Dim dNum As Decimal = Convert.ToDecimal(tTextBoxYears.Text)
            If tTextBoxMonths.Text.Trim.Length > 0 AndAlso IsNumeric(tTextBoxMonths.Text) Then Dim dNum As Decimal = Convert.ToDecimal(tTextBoxMonths.Text)
            If tTextBoxDays.Text.Trim.Length > 0 AndAlso IsNumeric(tTextBoxDays.Text) Then Dim dNum As Decimal = Convert.ToDecimal(tTextBoxDays.Text)

            If tTextBoxYears.Name = "txtCreditTimeServedYears" Then
                CalculateOBTSServedValues(tTextBoxYears, tTextBoxMonths, tTextBoxDays)
            Else
                CalculateOBTSSentenceValues(tTextBoxYears, tTextBoxMonths, tTextBoxDays)
            End If
        Catch ex As OverflowException
            ShowTextOverflowErrorMsg(2)
        Catch ex As Exception
            ShowError(ex, "")
        End Try

    End Sub


    ''' <summary>
    ''' Pushes fractions downward in place: a fractional year becomes months and a fractional month
    ''' becomes days, and days are rounded to a whole number. Example: yrs 1.5, months 2.25, days 0
    ''' gives 1 year, 6 + 2.25 = 8.25 months, then 0.25 × 30 = 7.5 days, which rounds up to 8. The
    ''' result is 1 year, 8 months, 8 days.
    ''' </summary>
    Private Sub GetGUIValues(ByRef yrs As Decimal, ByRef months As Decimal, ByRef days As Decimal)
        Dim tiDaysInYr As Integer = 360
        Dim tiDaysInMon As Integer = 30

        Dim tdYrs As Decimal
        Dim tdMon As Decimal

        Dim tdFraction As Decimal

        ' Only a fractional year is split, its fraction × 360 / 30 becoming months; a whole year
        ' leaves tdMon at zero.
        If Decimal.Subtract(Decimal.Ceiling(yrs), yrs) > (0D) Then
            tdYrs = CType(Decimal.Floor(yrs), Integer)
            tdMon = Decimal.Divide(Decimal.Multiply((Decimal.Subtract(yrs, Decimal.Floor(yrs))), CType(tiDaysInYr, Decimal)), CType(tiDaysInMon, Decimal))
        Else
            tdYrs = yrs
        End If

        ' Combined months are checked for a fraction after the carried months are added, so a half
        ' year plus 0.25 months splits as one figure.
        If Decimal.Subtract(Decimal.Add(months, tdMon), Decimal.Floor(Decimal.Add(months, tdMon))) > (0D) Then
            tdFraction = Decimal.Multiply(Decimal.Subtract(Decimal.Add(months, tdMon), Decimal.Floor(Decimal.Add(months, tdMon))), CType(tiDaysInMon, Decimal))
            tdMon = CType(Decimal.Floor(Decimal.Add(months, tdMon)), Integer)
        Else
            tdMon = Decimal.Add(months, tdMon)
        End If

        Dim tiDays As Integer = 0
        ' Rounds half up: the day total drops to its floor only when it sits more than 0.5 below
        ' its ceiling, so 7.5 becomes 8 and 7.4 becomes 7.
        If Decimal.Subtract(Decimal.Ceiling(Decimal.Add(days, tdFraction)), Decimal.Add(days, tdFraction)) > 0.5 Then
            tiDays = CType(Decimal.Floor(Decimal.Add(days, tdFraction)), Integer)
        Else
            tiDays = CType(Decimal.Ceiling(Decimal.Add(days, tdFraction)), Integer)
        End If

        yrs = tdYrs
        months = tdMon
        days = tiDays
    End Sub

    ''' <summary>
    ''' Does the reverse of GetGUIValues. All three inputs are flattened to a day count and then
    ''' split back into whole years and months, with leftover days. Example: 1 year, 14 months, 45
    ''' days = 360 + 420 + 45 = 825 days, giving 15 days, 3 months and 2 years.
    ''' </summary>
    Private Sub GetCalculatedValues(ByRef yrs As Decimal, ByRef months As Decimal, ByRef days As Decimal)
        Dim tiDaysInYr As Integer = 360
        Dim tiDaysInMon As Integer = 30
        Dim tdNumOfDays As Decimal

        tdNumOfDays = CType(Decimal.Add(Decimal.Add(Decimal.Multiply(yrs, CType(tiDaysInYr, Decimal)), Decimal.Multiply(months, CType(30, Decimal))), days), Decimal)

        Dim tdTmpYrs As Decimal
        tdTmpYrs = (0D)

        Dim tdTmpMonths As Decimal
        tdTmpMonths = (0D)

        Dim tdTmpDays As Decimal
        tdTmpDays = (0D)

        ' Days are the remainder after whole 30-day months. Months are what is left after whole
        ' 360-day years, divided by 30: (825 − 15) mod 360 = 90, so 3. Years take the rest: (810 −
        ' 90) / 360 = 2.
        tdTmpDays = Decimal.Remainder(tdNumOfDays, CType(tiDaysInMon, Decimal))
        tdTmpMonths = Decimal.Divide(Decimal.Remainder(Decimal.Subtract(tdNumOfDays, tdTmpDays), CType(tiDaysInYr, Decimal)), CType(tiDaysInMon, Decimal))
        tdTmpYrs = Decimal.Divide(Decimal.Subtract(Decimal.Subtract(tdNumOfDays, tdTmpDays), Decimal.Multiply(tdTmpMonths, CType(tiDaysInMon, Decimal))), CType(tiDaysInYr, Decimal))


        Dim tiDays As Integer = 0
        ' Same half-up rounding as GetGUIValues; only a fractional day total, such as from
        ' fractional inputs, is affected.
        If Decimal.Subtract(Decimal.Ceiling(tdTmpDays), tdTmpDays) > 0.5 Then
            tiDays = CType(Decimal.Floor(tdTmpDays), Integer)
        Else
            tiDays = CType(Decimal.Ceiling(tdTmpDays), Integer)
        End If

        yrs = tdTmpYrs
        months = tdTmpMonths
        days = tiDays
    End Sub

    ''' <summary>
    ''' Converts the credit-time-served boxes to whole years, months and days with the same fraction
    ''' carrying as GetGUIValues. The result is then stored on ClassObject as one hour count. Months
    ''' are not folded into years here, since the total in hours is the same either way.
    ''' </summary>
    Private Sub CalculateOBTSServedValues(ByVal tTextBoxYears As TextBox, _
                                          ByVal tTextBoxMonths As TextBox, _
                                          ByVal tTextBoxDays As TextBox)
        Try
            Dim tdYears As Decimal = (0D)
            Dim tdMonths As Decimal = (0D)
            Dim tdDays As Decimal = (0D)

            If Not tTextBoxYears Is Nothing Then tdYears = CDecFromString(tTextBoxYears.Text)
            If Not tTextBoxMonths Is Nothing Then tdMonths = CDecFromString(tTextBoxMonths.Text)
            If Not tTextBoxDays Is Nothing Then tdDays = CDecFromString(tTextBoxDays.Text)

            Dim tiDaysInYr As Integer = 360
            Dim tiDaysInMon As Integer = 30

            Dim tiYears As Integer = 0
            Dim tiMonths As Integer = 0
            Dim tiDays As Integer = 0

            Dim tdFractionYR As Decimal
            Dim tdFractionMon As Decimal

            If Decimal.Subtract(Decimal.Ceiling(tdYears), tdYears) > (0D) Then
                tiYears = Convert.ToInt32(Decimal.Floor(tdYears))
                tdFractionYR = Decimal.Divide(Decimal.Multiply(Decimal.Subtract(tdYears, Decimal.Floor(tdYears)), CType(tiDaysInYr, Decimal)), CType(tiDaysInMon, Decimal))
            Else
                tiYears = CIntFromObj(tdYears)
            End If

            If Decimal.Subtract(Decimal.Ceiling(Decimal.Add(tdMonths, tdFractionYR)), Decimal.Add(tdMonths, tdFractionYR)) > (0D) Then
                tiMonths = Convert.ToInt32(Decimal.Floor(Decimal.Add(tdMonths, tdFractionYR)))
                tdFractionMon = Decimal.Multiply(Decimal.Subtract((Decimal.Add(tdMonths, tdFractionYR)), Decimal.Floor(Decimal.Add(tdMonths, tdFractionYR))), CType(tiDaysInMon, Decimal))
            Else
                tiMonths = CIntFromObj(Decimal.Add(tdMonths, tdFractionYR))
            End If

            ' Days round half up by the fractional part (0.5 or more goes up), which gives the
            ' same results as GetGUIValues for positive values.
            If Convert.ToDouble(Decimal.Subtract(Decimal.Add(tdDays, tdFractionMon), Decimal.Floor(Decimal.Add(tdDays, tdFractionMon)))) >= 0.5 Then
                tiDays = Convert.ToInt32(Decimal.Ceiling(Decimal.Add(tdDays, tdFractionMon)))
            Else
                tiDays = Convert.ToInt32(Decimal.Floor(Decimal.Add(tdDays, tdFractionMon)))
            End If

            Dim OBTSCreditTimeServedHours As Integer = 0

            ' Hours use 360-day years and 30-day months. Example: 1 year, 2 months, 3 days = 8640
            ' + 1440 + 72 = 10152 hours. A year count large enough to overflow Integer ends in the
            ' general Catch.
            OBTSCreditTimeServedHours = CInt(OBTSCreditTimeServedHours + (tiYears * 360 * 24))
            OBTSCreditTimeServedHours = CInt(OBTSCreditTimeServedHours + (tiMonths * 30 * 24))
            OBTSCreditTimeServedHours = CInt(OBTSCreditTimeServedHours + (tiDays * 24))

            ClassObject.FieldByName("OBTSCreditTimeServedHours") = OBTSCreditTimeServedHours

        Catch ex As Exception
            ShowError(ex, "")
        End Try

    End Sub

    ''' <summary>
    ''' Converts a non-credit term's boxes to normalized whole years, months and days and writes
    ''' them to the matching OBTS fields of CaseCharge. It does nothing when the term already has a
    ''' code value. The Years box must not be Nothing, because its name builds every field name used
    ''' here.
    ''' </summary>
    Private Sub CalculateOBTSSentenceValues(ByVal tTextBoxYears As TextBox, _
                                            ByVal tTextBoxMonths As TextBox, _
                                            ByVal tTextBoxDays As TextBox)
        Try
            ' Drops the "txt" prefix and the Years word: txtMaxConfinementYears becomes
            ' MaxConfinementYearsCode and then MaxConfinementCode.
            Dim tstrCode As String = String.Format("{0}Code", tTextBoxYears.Name.Substring(3))
            tstrCode = tstrCode.Replace("Years", "")

            ' A term whose code field exists and is non-empty keeps its OBTS values untouched. Any
            ' error while reading the code is swallowed, and the calculation then proceeds as if
            ' no code were set.
            Try
                If ClassObject.FieldExists(tstrCode) AndAlso ClassObject.FieldByName(tstrCode).ToString.Length > 0 Then
                    Exit Sub
                End If
            Catch
            End Try

            Dim tdYears As Decimal = (0D)
            Dim tdMonths As Decimal = (0D)
            Dim tdDays As Decimal = (0D)

            If Not tTextBoxYears Is Nothing Then tdYears = CDecFromString(tTextBoxYears.Text)
            If Not tTextBoxMonths Is Nothing Then tdMonths = CDecFromString(tTextBoxMonths.Text)
            If Not tTextBoxDays Is Nothing Then tdDays = CDecFromString(tTextBoxDays.Text)

            Dim tiDaysInYr As Integer = 360
            Dim tiDaysInMon As Integer = 30

            Dim tiYears As Integer = 0
            Dim tiMonths As Integer = 0
            Dim tiDays As Integer = 0

            Dim tdFractionYR As Decimal
            Dim tdFractionMon As Decimal

            ' Fractions carry downward as in GetGUIValues. Example: 2.75 years and 4 months gives
            ' 2 years plus 0.75 × 360 / 30 = 9 months, so 13 months.
            If Decimal.Subtract(Decimal.Ceiling(tdYears), tdYears) > (0D) Then
                tiYears = Convert.ToInt32(Decimal.Floor(tdYears))
                tdFractionYR = Decimal.Divide(Decimal.Multiply(Decimal.Subtract(tdYears, Decimal.Floor(tdYears)), CType(tiDaysInYr, Decimal)), CType(tiDaysInMon, Decimal))
            Else
                tiYears = CIntFromObj(tdYears)
            End If

            If Decimal.Subtract(Decimal.Ceiling(Decimal.Add(tdMonths, tdFractionYR)), Decimal.Add(tdMonths, tdFractionYR)) > (0D) Then
                tiMonths = Convert.ToInt32(Decimal.Floor(Decimal.Add(tdMonths, tdFractionYR)))
                tdFractionMon = Decimal.Multiply(Decimal.Subtract((Decimal.Add(tdMonths, tdFractionYR)), Decimal.Floor(Decimal.Add(tdMonths, tdFractionYR))), CType(tiDaysInMon, Decimal))
            Else
                tiMonths = CIntFromObj(Decimal.Add(tdMonths, tdFractionYR))
            End If

            If Convert.ToDouble(Decimal.Subtract(Decimal.Add(tdDays, tdFractionMon), Decimal.Floor(Decimal.Add(tdDays, tdFractionMon)))) >= 0.5 Then
                tiDays = Convert.ToInt32(Decimal.Ceiling(Decimal.Add(tdDays, tdFractionMon)))
            Else
                tiDays = Convert.ToInt32(Decimal.Floor(Decimal.Add(tdDays, tdFractionMon)))
            End If

            Dim tstrOBTSYears, tstrOBTSMonths, tstrOBTSDays As String
            Dim tiExtraMonths As Integer = 0
            Dim tiExtraYears As Integer = 0
            ' Normalizes upward so OBTS values stay below 30 days and 12 months. Example: 0 years,
            ' 13 months, 45 days becomes 15 days with 1 extra month, then 14 months becomes 2
            ' months with 1 extra year, giving 1 year, 2 months, 15 days.
            While tiDays >= 30
                tiDays = tiDays - 30
                tiExtraMonths = tiExtraMonths + 1
            End While
            tiMonths = tiMonths + tiExtraMonths
            While tiMonths >= 12
                tiMonths = tiMonths - 12
                tiExtraYears = tiExtraYears + 1
            End While
            tiYears = tiYears + tiExtraYears

            ' Target fields are OBTS plus the box name without "txt", e.g.
            ' OBTSMaxConfinementYears, OBTSMaxConfinementMonths and OBTSMaxConfinementDays.
            tstrOBTSYears = String.Format("OBTS{0}", tTextBoxYears.Name.Substring(3))
            tstrOBTSMonths = String.Format("OBTS{0}", tTextBoxMonths.Name.Substring(3))
            tstrOBTSDays = String.Format("OBTS{0}", tTextBoxDays.Name.Substring(3))

            ' Values are written as strings onto CaseCharge, although the code check above reads
            ' ClassObject.
            With CaseCharge
                .FieldByName(tstrOBTSYears) = tiYears.ToString
                .FieldByName(tstrOBTSMonths) = tiMonths.ToString
                .FieldByName(tstrOBTSDays) = tiDays.ToString
            End With

        Catch ex As Exception
            ShowError(ex, "")
        End Try

    End Sub


    ''' <summary>
    ''' Shared by the jail and probation pictures. The clicked control's Tag carries a
    ''' SentenceStatusType lookup code, which selects the status shown in a modal dialog over
    ''' CaseCharge.CaseChargeSentenceStatuses.
    ''' </summary>
    Private Sub picJail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picJail.Click, _
                                                                                            picProbation.Click
        Dim tctrl As Control

        tctrl = TryCast(sender, Control)
        If tctrl Is Nothing Then Exit Sub

        Dim tstrCode As String = CStrFromObj(tctrl.Tag)
        ' The Tag must hold a code found in this lookup group, because the lookup's Description is
        ' read below for the dialog title.
        Dim tlkpStatus As cLookup = Globals.Lookups.GetByCodeLookupGroup(tstrCode, "SentenceStatusType")

        Using tfrmStatusType As New frmGeneric
            tfrmStatusType.Name = "frmSentenceStatus"
            tfrmStatusType.Size = New Size(550, 400)

            Dim tuc As New ucSentenceStatus(CaseCharge.CaseChargeSentenceStatuses, _
                                      tlkpStatus)
            tuc.ShowButtons = False

            tfrmStatusType.MainContainer.Controls.Add(tuc)
            tuc.Dock = DockStyle.Fill

            tfrmStatusType.btnCancel.Visible = False
            tfrmStatusType.Text = "SentenceStatus - " & tlkpStatus.Description
            tfrmStatusType.BackColor = Color.AliceBlue

            ' With Cancel hidden, OK is moved into Cancel's place so the dialog shows a single
            ' button. The Using block disposes the form once ShowDialog returns.
            tfrmStatusType.btnOK.Location = tfrmStatusType.btnCancel.Location
            tfrmStatusType.ShowDialog()
        End Using
    End Sub
#Region "DL SuspensionDates"
    ''' <summary>
    ''' Inserts controls in the Length groupbox
    ''' </summary>
    ''' <param name="show">true shows the controls, false hides them</param>
    Public Sub ShowDLSuspensiondates(ByVal show As Boolean) Implements ISentencing.ShowDLSuspensiondates
        If show Then
            ' The class object is handed over on insert so the inserted DL date controls work on
            ' the same object as the rest of this control.
            DLSusepnsionDates.InsertControls(LengthGroupBox, _ClassObject)
        Else
            DLSusepnsionDates.RemoveControls(LengthGroupBox)
        End If
    End Sub
    ''' <summary>
    ''' Provides access to the helper object responsible for
    ''' inserting the aditional controls on DL Length Group box
    ''' </summary>
    Public ReadOnly Property DLSusepnsionDates() As DLSuspensionDatesHelper
        Get
            ' The helper is created on first use and then reused, so InsertControls and
            ' RemoveControls act on the same instance.
            If _DLSuspensionDatesHelper Is Nothing Then
                _DLSuspensionDatesHelper = New DLSuspensionDatesHelper
            End If
            Return _DLSuspensionDatesHelper
        End Get
    End Property
#End Region

End Class
