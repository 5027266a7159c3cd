' Lets the operator set sentencing values on the current charge from a touch screen: lookup codes,
' statute, license codes, terms, hours and bond amount. Each lookup button loads a list named for
' the case's court type, falling back to the generic group when that list is empty. It shows
' PopLookups with a preselected entry, writes the chosen code onto CurrentCharge, then calls the
' matching Populate_ method to redraw the button caption. Court action and final plea are also
' copied to the other charges in Charges. Term and hour pictures open a calculator whose
' TermChanged event writes values back while the dialog is open, and the shared baseTerm field
' carries the field prefix from the click to that handler.
Imports System.ComponentModel
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls.Touch
Imports FENRIZA.SharedRemoting
Imports FENRIZA.DradaNo

Partial Public Class ucMuniSentencingDetail_Touch
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Picks a court action for the current charge and applies it to every charge. The list group
    ''' is "CourtActionTaken" plus the case's court type code, so a type code of "M" reads group
    ''' "CourtActionTakenM".
    ''' </summary>
    Private Sub btnCourtActionTaken_Click(sender As Object, e As EventArgs) Handles btnCourtActionTaken.Click
        Dim charge = CurrentCharge
        If charge Is Nothing Then Exit Sub

        ' Need to default Court Action to Docket instead of Sentenced for traffic violations in ICP
        Dim actionTypeList = "CourtActionTaken" & charge.ParentCase.CourtTypeCode
        Dim CourtActionTakenLookup = Globals.Lookups.GetLookups(actionTypeList, "", "")
        Dim lkupParkSent As cLookup = Nothing

        ' When the court type has no list of its own, the generic "CourtActionTaken" group is used
        ' instead, so the picker is not left empty.
        If CourtActionTakenLookup.Count = 0 Then
            actionTypeList = "CourtActionTaken"
            CourtActionTakenLookup = Globals.Lookups.GetLookups(actionTypeList, "", "")
        End If

        Dim lLookupsPassed As New List(Of cLookup)

        ' Only entries that are both Active and ICPEnabled are offered; CreateLookups builds
        ' cLookup items keyed by Code and showing Description.
        Dim lkups = ucProcessAction_Touch.CreateLookups(CourtActionTakenLookup.Where(Function(x) x.Active AndAlso x.ICPEnabled).Select(Function(x) x.ToBaseItem()).ToList, "Code", "Description")

        ' Preselection: the offered lookup with ID 339 if present, otherwise the entry with ID
        ' 1036 from the full list; with neither, nothing is preselected.
        If lkups.Where(Function(x) x.ID = 339).FirstOrDefault() IsNot Nothing Then
            lLookupsPassed.Add(lkups.Where(Function(x) x.ID = 339).FirstOrDefault)
        Else
            lkupParkSent = CourtActionTakenLookup.Where(Function(x) x.ID = 1036).FirstOrDefault
            If lkupParkSent IsNot Nothing Then lLookupsPassed.Add(lkupParkSent)
        End If

        ' The first returned item is the choice. If none is returned, a lookup with a blank Code
        ' is made so the steps below clear the court action instead of failing on Nothing.
        lLookupsPassed = PopLookups("Disposition", lkups, lLookupsPassed, False, False)
        If lLookupsPassed.Count > 0 Then
            lkupParkSent = lLookupsPassed.Item(0)
        Else
            lkupParkSent = New cLookup(Globals.Database, Globals)
            lkupParkSent.Code = ""
        End If

        Try
            Application.UseWaitCursor = True
            Application.DoEvents()

            ' Status becomes "S" only when a code was chosen and the charge has no status yet; an
            ' existing status is kept.
            If lkupParkSent.Code.Trim.Length > 0 AndAlso CurrentCharge.CourtChargeStatus.Trim.Length = 0 Then
                CurrentCharge.CourtChargeStatus = "S"
            End If
            ' A chosen code stamps the decision date with the database's current time; a blank
            ' code clears the date.
            If lkupParkSent.Code.Trim.Length > 0 Then
                CurrentCharge.CourtDecisionDate = Globals.Database.GetCurrentDateTime
            Else
                CurrentCharge.CourtDecisionDate = Nothing
            End If
            CurrentCharge.CourtActionTaken = lkupParkSent.Code
            ' The lists are disposed here; lkupParkSent is disposed only when it is the blank
            ' lookup built above, because a chosen one came from those lists.
            lkups.Dispose()
            lkups = Nothing
            If lLookupsPassed.Count = 0 Then lkupParkSent.Dispose()
            lkupParkSent = Nothing
            CourtActionTakenLookup.Dispose()
            CourtActionTakenLookup = Nothing
            ' Populate_btnCourtActionTaken reloads its own list, since the lists used here were
            ' already disposed.
            Populate_btnCourtActionTaken()

            'Update All charges to be the same Status Code
            For Each cc As cCaseCharge In Charges
                ' The current charge is skipped because it was set above. Each other charge
                ' follows the same status rule, takes the same date and code, and raises
                ' PropertyChanged so bound views refresh.
                If cc.ID <> CurrentCharge.ID Then

                    If cc.CourtChargeStatus.Trim.Length = 0 Then
                        cc.CourtChargeStatus = "S"
                    End If
                    cc.CourtDecisionDate = CurrentCharge.CourtDecisionDate
                    cc.CourtActionTaken = CurrentCharge.CourtActionTaken
                    RaiseEvent PropertyChanged(cc, New PropertyChangedEventArgs("CourtActionTaken"))
                End If
            Next
        Finally
            ' Runs even if an update above throws, so the wait cursor is never left on.
            Application.UseWaitCursor = False
            Application.DoEvents()
        End Try
        ' Clears the touch button's selected state so it does not stay highlighted.
        btnCourtActionTaken.Selected = False
    End Sub

    ''' <summary>
    ''' Sets the caption to the Description of the lookup whose Code equals CourtActionTaken, using
    ''' the same group fallback as the click. Shows "Not Selected" when there is no charge or no
    ''' match, such as after a blank code clears the action.
    ''' </summary>
    Private Sub Populate_btnCourtActionTaken()
        Dim charge = CurrentCharge

        If charge IsNot Nothing Then
            Dim finalPleaListName = "CourtActionTaken" & charge.ParentCase.CourtTypeCode
            Dim CourtActionTakenLookup = Globals.Lookups.GetLookups(finalPleaListName, "", "")
            If CourtActionTakenLookup.Count = 0 Then
                finalPleaListName = "CourtActionTaken"
                CourtActionTakenLookup = Globals.Lookups.GetLookups(finalPleaListName, "", "")
            End If
            Dim lkup = CourtActionTakenLookup.Where(Function(x) x.Code = charge.CourtActionTaken).FirstOrDefault
            If lkup IsNot Nothing Then
                btnCourtActionTaken.Text = lkup.Description
            Else
                btnCourtActionTaken.Text = "Not Selected"
            End If
            lkup = Nothing
            CourtActionTakenLookup.Dispose()
            CourtActionTakenLookup = Nothing
        Else
            btnCourtActionTaken.Text = "Not Selected"
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the court action picker, but for the final plea: it preselects ID 80 from the
    ''' offered list, else ID 83 from the full list, and changes no status or date.
    ''' </summary>
    Private Sub btnCourtFinalPlea_Click(sender As Object, e As EventArgs) Handles btnCourtFinalPlea.Click
        ' Traffic Charges Court Final Plea on Muni Touch ICP should include Not Guilty as an option
        Dim charge = CurrentCharge
        If charge Is Nothing Then Exit Sub

        Dim finalPleaListName = "CourtFinalPlea" & charge.ParentCase.CourtTypeCode
        Dim finalPleaLookup = Globals.Lookups.GetLookups(finalPleaListName, "", "")
        Dim plea As cLookup = Nothing

        If finalPleaLookup.Count = 0 Then
            finalPleaListName = "CourtFinalPlea"
            finalPleaLookup = Globals.Lookups.GetLookups(finalPleaListName, "", "")
        End If

        Dim lLookupsPassed As New List(Of cLookup)

        Dim lkups = ucProcessAction_Touch.CreateLookups(finalPleaLookup.Where(Function(x) x.Active AndAlso x.ICPEnabled).Select(Function(x) x.ToBaseItem()).ToList, "Code", "Description")
        If lkups.Where(Function(x) x.ID = 80).FirstOrDefault IsNot Nothing Then
            lLookupsPassed.Add(lkups.Where(Function(x) x.ID = 80).FirstOrDefault)
        Else
            plea = finalPleaLookup.Where(Function(x) x.ID = 83).FirstOrDefault
            If plea IsNot Nothing Then lLookupsPassed.Add(plea)
        End If
        lLookupsPassed = PopLookups("Plea", lkups, lLookupsPassed, False, False)
        If lLookupsPassed.Count > 0 Then
            plea = lLookupsPassed.Item(0)
        Else
            plea = New cLookup(Globals.Database, Globals)
            plea.Code = ""
        End If

        Try
            Application.UseWaitCursor = True
            Application.DoEvents()
            ' Only the plea code is written; a blank code clears the plea.
            CurrentCharge.CourtFinalPlea = plea.Code

            lkups.Dispose()
            lkups = Nothing
            ' The plea is disposed only when it is the blank lookup created above.
            If lLookupsPassed.Count = 0 Then plea.Dispose()
            plea = Nothing
            finalPleaLookup.Dispose()
            finalPleaLookup = Nothing
            Populate_btnCourtFinalPlea()

            'Update All charges to be the same FinalPlea
            For Each cc As cCaseCharge In Charges
                ' Unlike the court action loop, PropertyChanged is raised for every charge, the
                ' current one included.
                If cc.ID <> CurrentCharge.ID Then
                    cc.CourtFinalPlea = CurrentCharge.CourtFinalPlea
                End If
                RaiseEvent PropertyChanged(cc, New PropertyChangedEventArgs("CourtFinalPlea"))
            Next
        Finally
            Application.UseWaitCursor = False
            Application.DoEvents()
        End Try
        btnCourtFinalPlea.Selected = False
    End Sub

    ''' <summary>
    ''' Shows the Description matching CourtFinalPlea, with the same group fallback and "Not
    ''' Selected" rule as the court action caption.
    ''' </summary>
    Private Sub Populate_btnCourtFinalPlea()
        Dim charge = CurrentCharge

        ' Traffic Charges Court Final Plea on Muni Touch ICP should include Not Guilty as an option
        If charge IsNot Nothing Then
            Dim finalPleaListName = "CourtFinalPlea" & charge.ParentCase.CourtTypeCode
            Dim finalPleaLookup = Globals.Lookups.GetLookups(finalPleaListName, "", "")
            If finalPleaLookup.Count = 0 Then
                finalPleaListName = "CourtFinalPlea"
                finalPleaLookup = Globals.Lookups.GetLookups(finalPleaListName, "", "")
            End If
            Dim lkup = finalPleaLookup.Where(Function(x) x.Code = charge.CourtFinalPlea).FirstOrDefault
            If lkup IsNot Nothing Then
                btnCourtFinalPlea.Text = lkup.Description
            Else
                btnCourtFinalPlea.Text = "Not Selected"
            End If
            lkup = Nothing
            finalPleaLookup.Dispose()
            finalPleaLookup = Nothing
        Else
            btnCourtFinalPlea.Text = "Not Selected"
        End If
    End Sub
    ''' <summary>
    ''' Format "N" adds group separators and two decimals, so 1500 shows as "1,500.00" in a culture
    ''' that groups with commas.
    ''' </summary>
    Private Sub Populate_txtBondAmount()
        If CurrentCharge Is Nothing Then Exit Sub
        txtBondAmount.Text = CurrentCharge.SetBondAmount.ToString("N")
    End Sub

    ''' <summary>
    ''' Let operator change the Statute that is associated with this ticket.
    ''' </summary>
    Private Sub ChargeCode_Click(sender As Object, e As EventArgs) Handles btnModifiedOffense.Click
        ' The "ICPMuniModifyCharge" right is required; without it only a message is shown, and the
        ' button is deselected either way.
        If Globals.LoggedInParty.Rights.CanAccess("ICPMuniModifyCharge") Then
            EditCharge()
        Else
            MessageBox.Show("You do not have permission to perform this action", "Insufficient Permissions", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        btnModifiedOffense.Selected = False
    End Sub

    ''' <summary>
    ''' Does nothing without a current charge. A result of 0 means no selection and changes nothing.
    ''' Status becomes "A" only when the chosen statute differs from InitialStatuteID, so picking
    ''' the original statute leaves the status as it was.
    ''' </summary>
    Private Sub EditCharge()
        If CurrentCharge Is Nothing Then Exit Sub
        ' The chkOverride check box decides whether the court type's statute filter is skipped.
        Dim sts = DisplayStatuteSelection(chkOverride.Checked)
        If sts > 0 Then
            If sts <> CurrentCharge.InitialStatuteID Then
                CurrentCharge.CourtChargeStatus = "A"
            End If
            CurrentCharge.CourtStatuteID = sts
            ' Raising the change for CourtStatuteShortDescription lets bound displays show the new
            ' statute's text.
            CurrentCharge.RaiseThePropertyChangedEvent(CurrentCharge, New PropertyChangedEventArgs("CourtStatuteShortDescription"))
        End If
        btnModifiedOffense.Selected = False
        Populate_ModifiedOffenseButton()
    End Sub

    ''' <summary>
    ''' Returns the chosen statute ID, or 0 when the dialog is not confirmed or no case is
    ''' available. The filter matches DefaultCourtTypeID to courtTypeID when it is positive,
    ''' otherwise to the case's court type.
    ''' </summary>
    Private Function DisplayStatuteSelection(Optional overrideFilterStatutes As Boolean = False, Optional courtTypeID As Integer = 0) As Integer
        Dim statuteID As Integer = 0
        If (CurrentCharge Is Nothing OrElse CurrentCharge.ParentCase Is Nothing) AndAlso courtTypeID = 0 Then
            Return statuteID
        Else
            Try
                Application.UseWaitCursor = True
                Application.DoEvents()
                Dim filter As New FENRIZAFilterValue
                With filter
                    .ComparisonType = FENRIZALib.ComparisonTypes.Equal
                    .Field = "DefaultCourtTypeID"
                    If courtTypeID > 0 Then
                        .Value = courtTypeID.ToString()
                    Else
                        .Value = CurrentCharge.ParentCase.CourtTypeID.ToString()
                    End If
                End With
                ' The lookup form comes from the StaticInfo.delInitLookupForm delegate for field
                ' CourtStatuteID of tblCaseCharge. HandleFormShown clears the wait cursor once the
                ' dialog is visible, and the handler is removed before the form is disposed.
                Using frm As frmLookup = StaticInfo.delInitLookupForm.Invoke("tblCaseCharge", "CourtStatuteID")
                    AddHandler frm.Shown, AddressOf HandleFormShown
                    ' The filter is applied only when the court type has FilterStatutes set and no
                    ' override was asked for; otherwise every statute is listed.
                    If CurrentCharge.ParentCase.CourtType.FilterStatutes AndAlso Not overrideFilterStatutes Then frm.FENRIZAFilter = filter
                    ' SelectedValue is converted with CInt only after OK.
                    If frm.ShowDialog() = DialogResult.OK Then statuteID = CInt(frm.SelectedValue)
                    RemoveHandler frm.Shown, AddressOf HandleFormShown
                End Using
                filter = Nothing
            Finally
                Application.UseWaitCursor = False
            End Try
            Return statuteID
        End If
    End Function

    ''' <summary>
    ''' Attached to dialogs so the wait cursor set before ShowDialog goes away as soon as the form
    ''' appears.
    ''' </summary>
    Public Sub HandleFormShown(sender As Object, e As EventArgs)
        Application.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Called when user clicks the DL Action Button.
    ''' Build a list of DL Actions Available.
    ''' Present those to the user.  Only allow them to select one.
    ''' </summary>
    Private Sub DoLookupButttonClick(popLookupTitle As String, lookupGroup As String, chargeFieldName As String, action As System.Action)
        ' Shared routine for the license buttons. lookupGroup names the list, chargeFieldName
        ' names the charge field read and written through FieldByName, and action redraws the
        ' caption. It returns without change when there is no charge or either name is blank.
        Dim charge As cCaseCharge = Me.CurrentCharge
        If charge Is Nothing Then Exit Sub
        If String.IsNullOrWhiteSpace(lookupGroup) Then Exit Sub
        If String.IsNullOrWhiteSpace(chargeFieldName) Then Exit Sub

        Dim selLookups As New List(Of cLookup)
        ' Both lists are disposed when the Using blocks end, after the chosen code has been read
        ' and the caption action has run.
        Using lkups = Globals.Lookups.GetLookups(lookupGroup, "", "")
            Using lLookups = ucProcessAction_Touch.CreateLookups(lkups.Where(Function(x) x.Active AndAlso x.ICPEnabled).Select(Function(x) x.ToBaseItem).ToList, "Code", "Description")
                Dim selectedAction = charge.FieldByName(chargeFieldName)
                Dim selectedCode = String.Empty
                If selectedAction IsNot Nothing Then selectedCode = selectedAction.ToString()
                ' Preselects the entry whose Code equals the field's current value; a blank value
                ' or one not among the active entries preselects nothing.
                Dim dlAction As cLookup = lLookups.FirstOrDefault(Function(x) x.Code = selectedCode)
                If dlAction IsNot Nothing Then selLookups.Add(dlAction)
                selLookups = PopLookups(popLookupTitle, lLookups, selLookups, False, False)
                Dim selectedLookup As cLookup = Nothing
                If selLookups IsNot Nothing AndAlso selLookups.Count > 0 Then
                    selectedLookup = selLookups(0)
                End If
                Dim dlCode As String = String.Empty
                If selectedLookup IsNot Nothing Then dlCode = selectedLookup.Code
                ' With no selection the field is set to an empty string, which clears the stored
                ' code.
                charge.FieldByName(chargeFieldName) = dlCode
                action.Invoke()
            End Using ' lLookups
        End Using ' lkups
    End Sub

    Private Sub btnDLAction_Click(sender As Object, e As EventArgs) Handles btnDLAction.Click
        ' Each license button passes its dialog title, lookup group, charge field and caption
        ' routine; for example this one edits DLActionCode from group "DLAction".
        DoLookupButttonClick("License Action", "DLAction", "DLActionCode", AddressOf Populate_btnDLAction)
    End Sub

    Private Sub btnDLSuspensionCode_Click(sender As Object, e As EventArgs) Handles btnDLSuspensionCode.Click
        DoLookupButttonClick("License Suspension", "LicenseSuspendedCode", "LicenseSuspendedCode", AddressOf Populate_btnDLSuspensionCode)
    End Sub

    Private Sub btnDLRestrictionCode_Click(sender As Object, e As EventArgs) Handles btnDLRestrictionCode.Click
        DoLookupButttonClick("License Restriction", "DLRestriction", "LicenseRestrictedCode", AddressOf Populate_btnDLRestrictionCode)
    End Sub

    Private Sub pbMaxConfinement_Click(sender As Object, e As EventArgs) Handles _
        pbCreditTimeServed.Click,
        pbMaxConfinement.Click,
        pbLicenseSuspended.Click,
        pbLicenseRestricted.Click
        ' The picture box Tag holds the field prefix: a Tag of "Term" would read and write
        ' TermYears, TermMonths and TermDays.
        Dim pb = TryCast(sender, PictureBox)
        If pb IsNot Nothing Then
            ' baseTerm is shared with HandleTermChanged for as long as the dialog is open, and is
            ' reset to empty afterwards.
            baseTerm = pb.Tag.ToString()
            Using frmCalc As New CourtControls.frmCalculator
                frmCalc.StartPosition = FormStartPosition.CenterScreen
                frmCalc.NumPad.Years = FENRIZALib.Conversion.CDecFromObj(Me.CurrentCharge.FieldByName(baseTerm & "Years"))
                frmCalc.NumPad.Months = FENRIZALib.Conversion.CDecFromObj(Me.CurrentCharge.FieldByName(baseTerm & "Months"))
                frmCalc.NumPad.Days = FENRIZALib.Conversion.CDecFromObj(Me.CurrentCharge.FieldByName(baseTerm & "Days"))
                ' The handler writes values each time the pad changes them, so they are stored as
                ' they are entered rather than when the dialog closes.
                AddHandler frmCalc.NumPad.TermChanged, AddressOf HandleTermChanged
                frmCalc.ShowDialog()
                RemoveHandler frmCalc.NumPad.TermChanged, AddressOf HandleTermChanged
            End Using
        End If
        baseTerm = String.Empty
    End Sub
    ''' <summary>
    ''' Writes years, months and days under the prefix in baseTerm, which only the picture-box click
    ''' sets.
    ''' </summary>
    Private Sub HandleTermChanged(sender As Object, e As EventArgs)
        Dim ctl = TryCast(sender, FENRIZA.Court.CourtControls.Touch.ucNumberPad)
        If ctl IsNot Nothing Then
            Me.CurrentCharge.FieldByName(baseTerm & "Years") = ctl.Years
            Me.CurrentCharge.FieldByName(baseTerm & "Months") = ctl.Months
            Me.CurrentCharge.FieldByName(baseTerm & "Days") = ctl.Days
        End If
    End Sub

    ''' <summary>
    ''' Opens the pad in hours-only mode, starting from the stored community service hours.
    ''' </summary>
    Private Sub pbCommunityServiceHours_Click(sender As Object, e As EventArgs) Handles pbCommunityServiceHours.Click
        Using frmCalc As New CourtControls.frmCalculator
            frmCalc.StartPosition = FormStartPosition.CenterScreen
            frmCalc.NumPad.DisplayMode = ucNumberPad.NumberPadDisplayMode.HoursOnly
            frmCalc.NumPad.Hours = CurrentCharge.CommunityServiceHours
            AddHandler frmCalc.NumPad.TermChanged, AddressOf HandleTermChangedCS
            frmCalc.ShowDialog()
            RemoveHandler frmCalc.NumPad.TermChanged, AddressOf HandleTermChangedCS
        End Using
    End Sub
    ''' <summary>
    ''' CInt rounds any fraction half to even, so 2.5 hours would be stored as 2.
    ''' </summary>
    Private Sub HandleTermChangedCS(sender As Object, e As EventArgs)
        Dim ctl = TryCast(sender, ucNumberPad)
        If ctl IsNot Nothing Then CurrentCharge.CommunityServiceHours = CInt(ctl.Hours)
    End Sub

    ''' <summary>
    ''' Same as community service hours, but for SentencingSchoolHours.
    ''' </summary>
    Private Sub pbTrafficSchoolHours_Click(sender As Object, e As EventArgs) Handles pbTrafficSchoolHours.Click
        Using frmCalc As New CourtControls.frmCalculator
            frmCalc.StartPosition = FormStartPosition.CenterScreen
            frmCalc.NumPad.DisplayMode = ucNumberPad.NumberPadDisplayMode.HoursOnly
            frmCalc.NumPad.Hours = CurrentCharge.SentencingSchoolHours
            AddHandler frmCalc.NumPad.TermChanged, AddressOf HandleTermChangedTrafficSchoolHours
            frmCalc.ShowDialog()
            RemoveHandler frmCalc.NumPad.TermChanged, AddressOf HandleTermChangedTrafficSchoolHours
        End Using
    End Sub

    Private Sub HandleTermChangedTrafficSchoolHours(sender As Object, e As EventArgs)
        Dim ctl = TryCast(sender, ucNumberPad)
        If ctl IsNot Nothing Then CurrentCharge.SentencingSchoolHours = CInt(ctl.Hours)
    End Sub

    ''' <summary>
    ''' Skipped while loading, while disposing, without a charge or case, or when the box is blank;
    ''' a blank box leaves the stored amount as it is.
    ''' </summary>
    Private Sub txtBondAmount_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtBondAmount.Validating
        If Me._loading Then Exit Sub
        If Me.IsDisposed OrElse Me.Disposing Then Exit Sub
        If Me.CurrentCharge Is Nothing OrElse Me.CurrentCharge.ParentCase Is Nothing Then Exit Sub
        If txtBondAmount.Text.Trim.Length = 0 Then Exit Sub
        Dim amt As Decimal = 0
        ' TryParse uses the current culture and allows group separators, so "1,500.00" parses
        ' where commas group digits. A failed parse or a negative amount cancels validation and
        ' keeps focus in the box.
        If Not Decimal.TryParse(txtBondAmount.Text, amt) Then
            MessageBox.Show("Please enter a valid money amount.", "Invalid Amount", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtBondAmount.SelectAll()
            txtBondAmount.Focus()
            e.Cancel = True
        ElseIf amt < 0 Then
            MessageBox.Show("Please enter an amount greater than zero.", "Invalid Amount", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtBondAmount.SelectAll()
            txtBondAmount.Focus()
            e.Cancel = True
        Else
            ' Zero is accepted. A valid amount is stored on the charge and then passed to
            ' AddCaseBondTask.
            Me.CurrentCharge.SetBondAmount = amt
            AddCaseBondTask(amt)
        End If
    End Sub

End Class
