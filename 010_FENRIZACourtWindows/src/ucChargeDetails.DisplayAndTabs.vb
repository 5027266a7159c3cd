Imports Infragistics.Win.UltraWinTabControl
Imports FENRIZA.Court.Business
Imports FENRIZA.GalsaLix
Imports FENRIZALib.Conversion
Imports FENRIZALib.[Shared]

Partial Public Class ucChargeDetails
	Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC
	Implements IChargeDetails

#Region " Member Variables / Properties "

#End Region

#Region " Control Events "

	Private Sub SetupDisplay(Optional bDoTabChange As Boolean = True)
		RepopulatePartyNameDropdowns()

		utcCharge.Tabs("restitution").Enabled = CaseCharge IsNot Nothing AndAlso Not CaseCharge.Temporary

		utcCharge.Tabs("ProsRec").Visible = DetermineVisibilityOfProsecutorRecommendationTab()

		If Not CaseCharge Is Nothing Then
			Me.Enabled = True

			SetReadonlyProperties()


			' Determine which tab is opened based on the charge phase.
			' It is ASSUMED that the charge phase is current.
			If bDoTabChange Then
				' Tab positions must follow phase order: I=0, P=1, C=2, S=3.
				Select Case CaseCharge.ChargePhase
					Case "I"
						SelectTab(0)
					Case "P"
						SelectTab(1)
					Case "C"
						SelectTab(2)
					Case "S"
						SelectTab(3)
					Case Else
						' This should only happen if it is a temporary charge.
						SelectTab(0)
				End Select
			End If


			EnableDisableSentencingTab()

			' A charge without restitution gets a new, empty restitution object, so the
			' restitution control always has something to bind to.
			If CaseCharge.Restitution Is Nothing Then
				CaseCharge.Restitution = New cRestitution
				CaseCharge.Restitution.RestitutionDetails.DeleteAllItemsInCollection()
			End If

			' The restitution control is created once and reused; later calls only swap the
			' charge.
			If _ucRestitution Is Nothing Then
				pnlRestitution.Controls.Clear()
				_ucRestitution = New ucCaseRestitution(CaseCharge)
				_ucRestitution.ReadOnly = Me.ReadOnly
				_ucRestitution.Dock = DockStyle.Fill
				pnlRestitution.Controls.Add(_ucRestitution)
			Else
				_ucRestitution.CaseCharge = CaseCharge
			End If
			utcCharge.Tabs("restitution").Visible = True

			ReopenControl.CaseCharge = CaseCharge

			If CaseCharge.CurrentPhaseStatute IsNot Nothing Then
				' The citations tab is shown only when the current statute requires a citation
				' or the charge already has one.
				utcCharge.Tabs("citations").Visible = (CaseCharge.CurrentPhaseStatute.CitationRequired OrElse CaseCharge.Citation IsNot Nothing)
				If (CaseCharge.CurrentPhaseStatute.CitationRequired OrElse CaseCharge.Citation IsNot Nothing) Then
					DisplayCitation()
				Else
					' Reset the header text, which SetCitationHeader may have changed for an
					' earlier charge.
					utcCharge.Tabs("citations").Text = "Citation"
					utcCharge.Tabs("citations").Visible = False
				End If
			Else
				' With no current phase statute, the citations tab is always hidden.
				utcCharge.Tabs("citations").Visible = False
			End If
		Else
			Me.Enabled = False
		End If
	End Sub

	Public Sub DisplayCitation()
		Try
			If CaseCharge IsNot Nothing Then
				' The viewer is created once and then repointed to each charge. Copy is turned
				' off on both paths.
				If _ucCitationViewer Is Nothing Then
					_ucCitationViewer = New ucCitationViewer(CaseCharge.Citation, CaseCharge.ParentCase, CaseCharge)
					_ucCitationViewer.Dock = DockStyle.Fill
					_ucCitationViewer.ReadOnly = Me.ReadOnly
					_ucCitationViewer.CitationControl.CopyAvailable = False
					pnlCitations.Controls.Add(_ucCitationViewer)
				Else
					_ucCitationViewer.CaseCharge = CaseCharge
					_ucCitationViewer.ParentCase = CaseCharge.ParentCase
					_ucCitationViewer.CurrentCitation = CaseCharge.Citation
					_ucCitationViewer.CitationControl.CopyAvailable = False
				End If

				SetCitationHeader(CaseCharge.Citation)
			End If
		Catch ex As Exception
			Dim s As String = ""
			If TypeOf (Me.ParentForm) Is frmCaseInformation Then
				s = "for Case " & CType(Me.ParentForm, frmCaseInformation).CurrentCaseString()
			End If
			' Any failure is rethrown with the charge and its ID, and the case where the
			' parent form can supply it.
			Throw New ApplicationException("Could not Load Citation Control For Case Charge: " & CaseCharge.ToString & " ID#" & CaseCharge.ID & s)
		End Try
	End Sub

	Private Sub SetReadonlyProperties()
		If (Not CaseCharge Is Nothing) AndAlso (Not CaseCharge.IsDisposed) Then
			With CaseCharge
				' A charge with status S or C keeps its statute code locked even when the
				' control is editable. Otherwise the code follows the control's ReadOnly.
				If .CourtChargeStatus = "S" Or .CourtChargeStatus = "C" Then
					pttCourtStatuteCode.ReadOnly = True
				Else
					pttCourtStatuteCode.ReadOnly = Me.ReadOnly
				End If
				If .ProsecutorChargeStatus = "S" Or .ProsecutorChargeStatus = "C" Then
					pttProsecutorStatuteCode.ReadOnly = True
				Else
					pttProsecutorStatuteCode.ReadOnly = Me.ReadOnly
				End If
			End With
		End If
	End Sub
#End Region


	Private Sub txtRestitutionAmount_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
	End Sub

	Private Sub pttProsecutorChargeStatus_ValueChangedByThisControl(sender As System.Object, e As System.ComponentModel.PropertyChangedEventArgs) Handles _ClassObject.PropertyChanged
		If String.Compare(e.PropertyName, "ProsecutorChargeStatus") = 0 Or String.Compare(e.PropertyName, "CourtChargeStatus") = 0 _
		  Or String.Compare(e.PropertyName, "InitialStatuteCode") = 0 Or String.Compare(e.PropertyName, "CourtStatuteCode") = 0 Then
			' Setting the prosecutor status to consolidated offers to merge the case. On OK
			' the target case is opened and this handler stops: the display is not reset and
			' the last focused control is not reloaded. On cancel, processing goes on to the
			' reset below.
			If String.Compare(e.PropertyName, "ProsecutorChargeStatus") = 0 AndAlso String.Compare(CaseCharge.ProsecutorChargeStatus, "C", True) = 0 Then
				Using frmC As New frmConsolidateCases(Me.CaseCharge.ParentCase)
					If frmC.ShowDialog = System.Windows.Forms.DialogResult.OK Then
						CourtGlobal.HandleToMainForm.OpenSingleCase(frmC.TargetCaseID)
						Exit Sub
					End If
				End Using
			End If
			' If something changes we need to reset the display.
			SetupDisplay(False)
		End If

		If e.PropertyName = "InitialStatuteID" Then
			If TypeOf _ClassObject Is cCaseCharge Then
				Dim cc As cCaseCharge = CType(_ClassObject, cCaseCharge)
				Dim s As cStatute = CourtGlobal.Globals.Statutes(cc.InitialStatuteID)

				' The statute's minimum bond is filled in only while no bond is set, so an
				' amount already entered is never overwritten.
				If cc.SetBondAmount = 0 AndAlso Not s Is Nothing AndAlso s.MinBondAmount > 0 Then
					cc.SetBondAmount = s.MinBondAmount
				End If
			End If
		End If

		' The last focused control is reloaded once from the object and then forgotten.
		If Not _lastFocusedControl Is Nothing Then
			FenrizaClassAssigner1.Reload(_lastFocusedControl)
			_lastFocusedControl = Nothing
		End If

	End Sub

	Private Sub GetGUIValues(ByRef yrs As Decimal, ByRef months As Decimal, ByRef days As Decimal)
		Dim daysPerYr As Integer = 360
		Dim daysPerMo As Integer = 30

		Dim wholeYrs As Decimal
		Dim yrsLeftover As Decimal

		If Math.Ceiling(yrs) - yrs > 0 Then
			wholeYrs = CInt(Math.Floor(yrs))
			yrsLeftover = (yrs - Math.Floor(yrs)) * daysPerYr / daysPerMo
		Else
			wholeYrs = yrs
			yrsLeftover = 0
		End If

		Dim moLeftover As Decimal
		If months + yrsLeftover - Math.Floor(months + yrsLeftover) > 0 Then
			moLeftover = (months + yrsLeftover - Math.Floor(months + yrsLeftover)) * daysPerMo
			yrsLeftover = CInt(Math.Floor(months + yrsLeftover))
		Else
			yrsLeftover = months + yrsLeftover
			moLeftover = 0
		End If

		Dim days2 As Integer

		' Make up the days
		If (Math.Ceiling(days + moLeftover) - days) + moLeftover > 0.5 Then
			days2 = CInt(Math.Floor(days + moLeftover))
		Else
			days2 = CInt(Math.Ceiling(days + moLeftover))
		End If

		yrs = wholeYrs
		months = yrsLeftover
		days = days2
	End Sub

	' Compute a base 360 number
	Private Sub GetCalculatedValues(ByRef yrs As Decimal, ByRef months As Decimal, ByRef days As Decimal)

		Dim daysPerYr As Integer = 360
		Dim daysPerMo As Integer = 30
		' The total length in days on a 360/30 calendar, despite the name. For example, 1 Y 2
		' M 3 D gives 360 + 60 + 3 = 423.
		Dim dbl_HoursInDays As Decimal = (yrs * daysPerYr) + (months * 30) + days

		Dim hdTimeMonths As Decimal
		Dim hdTimeYears As Decimal
		Dim hdTimeDays As Decimal

		' The days left over after whole 30-day months, e.g. 423 Mod 30 = 3.
		hdTimeDays = dbl_HoursInDays Mod daysPerMo

		hdTimeMonths = ((dbl_HoursInDays - hdTimeDays) Mod daysPerYr) / daysPerMo
		hdTimeYears = (dbl_HoursInDays - hdTimeDays - (hdTimeMonths * daysPerMo)) / daysPerYr

		Dim days2 As Integer

		' Make up the days
		If Math.Ceiling(hdTimeDays) - hdTimeDays > 0.5 Then
			days2 = CInt(Math.Floor(hdTimeDays))
		Else
			days2 = CInt(Math.Ceiling(hdTimeDays))
		End If

		yrs = hdTimeYears
		months = hdTimeMonths
		days = days2
	End Sub

	' A sentence like 4 Y, 1 M, 1 D can be turned into
	'						   4 Y, 0 M, 31 D
	'						   4 Y, 1 M, 1 D
	'						   3 Y, 13 M, 1 d
	' it is an ambiguous number in the GUI, even though it wont show on the screen
	' mathematically like this, computerwise it will be equal only if the hours are 
	' computed then brought back to a 360 days / year, 12 month / year calendar

	Private Sub CalculateOBTSServedValues(ByVal tTextBoxYears As System.Windows.Forms.TextBox, ByVal tTextBoxMonths As System.Windows.Forms.TextBox, ByVal tTextBoxDays As System.Windows.Forms.TextBox)
		' This function calculates the number of hours credited as time served from the years, months and days
		' entered in the text boxes, and stores the result on the case charge.

		Try
			' Get the total days left to serve
			Dim yrs As Decimal = 0
			Dim mos As Decimal = 0
			Dim dys As Decimal = 0

			' A missing text box counts as zero.
			If Not tTextBoxYears Is Nothing Then
				yrs = CDecFromString(tTextBoxYears.Text)
			End If
			If Not tTextBoxMonths Is Nothing Then
				mos = CDecFromString(tTextBoxMonths.Text)
			End If
			If Not tTextBoxDays Is Nothing Then
				dys = CDecFromString(tTextBoxDays.Text)
			End If

			Dim yrs2 As Integer
			Dim mo2 As Integer
			Dim dys2 As Integer

			' A sentence like 4 Y, 1 M, 1 D can be turned into
			'						   4 Y, 0 M, 31 D
			'						   4 Y, 1 M, 1 D
			'						   3 Y, 13 M, 1 d
			' it is an ambiguous number in the GUI, even though it wont show on the screen
			' mathematically like this, computerwise it will be equal only if the hours are 
			' computed then brought back to a 360 days / year, 12 month / year calendar

			Dim daysPerYr As Integer = 360
			Dim daysPerMo As Integer = 30

			Dim yrDays As Decimal = 0
			Dim moDays As Decimal = 0

			If Math.Ceiling(yrs) - yrs > 0 Then
				yrs2 = CInt(Math.Floor(yrs))
				yrDays = (yrs - Math.Floor(yrs)) * daysPerYr
			Else
				yrs2 = CIntFromObj(yrs)
			End If

			If Math.Ceiling((mos + yrDays / daysPerMo)) - (mos + yrDays / daysPerMo) > 0 Then
				mo2 = CInt(Math.Floor(mos + yrDays / daysPerMo))
				moDays = ((mos + yrDays / daysPerMo) - Math.Floor(mos + yrDays / daysPerMo)) * daysPerMo
			Else
				mo2 = CIntFromObj(mos + yrDays / daysPerMo)
			End If

			If ((dys + moDays) - Math.Floor(dys + moDays)) >= 0.5 Then
				dys2 = CInt(Math.Ceiling(dys + moDays))
			Else
				dys2 = CInt(Math.Floor(dys + moDays))
			End If

			Dim iOBTS As Integer = 0

			' Hours credited on a 360-day year and a 30-day month. For example, 1 Y 2 M 3 D
			' gives (360 + 60 + 3) * 24 = 10152 hours. Integer overflow raises an exception,
			' which is shown by the Catch below, and the stored value is then left unchanged.
			iOBTS += yrs2 * 360 * 24
			iOBTS += mo2 * 30 * 24
			iOBTS += dys2 * 24

			CaseCharge.OBTSCreditTimeServedHours = iOBTS

		Catch Ex As Exception
			ShowError(Ex, "")
		End Try

	End Sub

	Private Sub CalculateOBTSSentenceValues(ByVal tTextBoxYears As System.Windows.Forms.TextBox, ByVal tTextBoxMonths As System.Windows.Forms.TextBox, ByVal tTextBoxDays As System.Windows.Forms.TextBox)
		Dim sTextBoxCode As String

		Try

			' Build the name of the sentence code field from the years box name: drop the
			' first three characters, add "Code" and remove "Years". For example,
			' "txtSentenceYears" becomes "SentenceCode". When that field already holds a code,
			' no lengths are stored.
			sTextBoxCode = String.Format("{0}Code", tTextBoxYears.Name.Substring(3))
			sTextBoxCode = sTextBoxCode.Replace("Years", "")

			Try
				If (CaseCharge.FieldByName(sTextBoxCode)).ToString.Length > 0 Then
					Exit Sub
				End If
			Catch

			End Try
			' Get the total days left to serve
			Dim yrs As Decimal = 0
			Dim mos As Decimal = 0
			Dim dys As Decimal = 0

			If Not tTextBoxYears Is Nothing Then
				yrs = CDecFromString(tTextBoxYears.Text)
			End If
			If Not tTextBoxMonths Is Nothing Then
				mos = CDecFromString(tTextBoxMonths.Text)
			End If
			If Not tTextBoxDays Is Nothing Then
				dys = CDecFromString(tTextBoxDays.Text)
			End If

			Dim yrs2 As Integer
			Dim mo2 As Integer
			Dim dys2 As Integer

			' A sentence like 4 Y, 1 M, 1 D can be turned into
			'						   4 Y, 0 M, 31 D
			'						   4 Y, 1 M, 1 D
			'						   3 Y, 13 M, 1 d
			' it is an ambiguous number in the GUI, even though it wont show on the screen
			' mathematically like this, computerwise it will be equal only if the hours are 
			' computed then brought back to a 360 days / year, 12 month / year calendar

			Dim daysPerYr As Integer = 360
			Dim daysPerMo As Integer = 30

			Dim yrDays As Decimal = 0
			Dim moDays As Decimal = 0

			If Math.Ceiling(yrs) - yrs > 0 Then
				yrs2 = CInt(Math.Floor(yrs))
				' The fraction of a year becomes days on a 360-day year. For example, 2.5 Y
				' gives 2 whole years and 180 days, which the next step turns into 6 months.
				yrDays = ((yrs - Math.Floor(yrs)) * daysPerYr)
			Else
				yrs2 = CIntFromObj(yrs)
			End If

			' Months plus the carried year days, counted in 30-day months. Any fraction of a
			' month goes on to the days.
			If Math.Ceiling((mos + yrDays / daysPerMo)) - (mos + yrDays / daysPerMo) > 0 Then
				mo2 = CInt(Math.Floor(mos + yrDays / daysPerMo))
				moDays = ((mos + yrDays / daysPerMo) - Math.Floor(mos + yrDays / daysPerMo)) * daysPerMo
			Else
				mo2 = CIntFromObj(mos + yrDays / daysPerMo)
			End If

			' Days are rounded half up, so 10.5 D is stored as 11 D.
			If ((dys + moDays) - Math.Floor(dys + moDays)) >= 0.5 Then
				dys2 = CInt(Math.Ceiling(dys + moDays))
			Else
				dys2 = CInt(Math.Floor(dys + moDays))
			End If

			' Calculated X,YY,ZZ has now been done
			' just loop through and carry whole months and years over

			Dim DaysAfterMonths As Integer = 0
			Dim MonthsAfterYears As Integer = 0

			' Carry whole 30-day months into months and then 12-month groups into years, so
			' the stored parts stay within range. For example, 0 Y 13 M 45 D becomes 0 Y 14 M
			' 15 D and then 1 Y 2 M 15 D.
			While dys2 >= 30
				dys2 -= 30
				DaysAfterMonths += 1
			End While
			mo2 += DaysAfterMonths

			While mo2 >= 12
				mo2 -= 12
				MonthsAfterYears += 1
			End While
			yrs2 += MonthsAfterYears

			' The target fields are named "OBTS" plus the box name minus its first three
			' characters, e.g. "OBTSSentenceYears". The charge must expose fields with exactly
			' these names.
			Dim sYears As String = String.Format("OBTS{0}", tTextBoxYears.Name.Substring(3))
			Dim sMonths As String = String.Format("OBTS{0}", tTextBoxMonths.Name.Substring(3))
			Dim sDays As String = String.Format("OBTS{0}", tTextBoxDays.Name.Substring(3))
			With CaseCharge
				.FieldByName(sYears) = yrs2.ToString
				.FieldByName(sMonths) = mo2.ToString
				.FieldByName(sDays) = dys2.ToString
			End With

		Catch ex As Exception
			ShowError(ex, "")
		End Try
	End Sub

	' Checks that the value in the text box is a whole number
	Private Function CheckValue(ByRef pTextBox As System.Windows.Forms.TextBox) As Boolean
		Dim bRetVal As Boolean = True

		Try
			' Check to see if the value entered is appropriate
			If Not IsPlainInteger(pTextBox.Text) Then

				' A value that is not a whole number is cleared and False is returned. If an
				' exception is shown instead, True is still returned.
				bRetVal = False
				Dim sb As New System.Text.StringBuilder
				sb.Append("The value you have entered for " & pTextBox.Name.Substring(3) & " is not an integer." & vbLf)
				sb.Append("Please correct this value." & vbLf)
				MessageBox.Show(sb.ToString, "Incorrect Value", MessageBoxButtons.OK, MessageBoxIcon.Error)

				pTextBox.Text = ""						' Clear the sentence field
			End If
		Catch Ex As Exception
			ShowError(Ex, "")
		End Try

		Return bRetVal
	End Function

	' Repopulate both the disposition and arrest party name dropdowns
	Public Sub RepopulatePartyNameDropdowns() Implements IChargeDetails.RepopulatePartyNameDropdowns
		cboDispositionPartyName.Repopulate()
		cboArrestPartyName.Repopulate()

		' Change the default display when no party name is selected to blank - clearing out a previously selected party name
		' Set the dropdown index to NONE; for Disposition as well if the charge does not have a disposition party name set
		' Once we have told the control to reload the list of items,
		' We need to then find the one to display as the selected item (this goes back to the selected item that was set)
		' in addition, the reload clears the selectedindex, which in MSFT's world sets the selecteditem to null/nothing.
		' however, in the logic in cCitationViewer.vb routine RefreshData, the selected tiem is used to update the objects
		' so the selectedindex value is not set... we want to override this behavior hence the need for the code below.
		If cboDispositionPartyName.Items.Count >= 1 AndAlso cboDispositionPartyName.SelectedIndex <= 0 Then
			If _selectedCharge Is Nothing Then
				cboDispositionPartyName.SelectedIndex = -1
			Else
				If _selectedCharge.DispositionPartyNameID = 0 Then
					' A party name ID of 0 selects the entry of party name type 0.
					cboDispositionPartyName.SelectedItem = _PartyNames.GetByPartyNameType(0)
				Else
					cboDispositionPartyName.SelectedItem = _PartyNames.Item(_selectedCharge.DispositionPartyNameID)
				End If
			End If
		End If

		' Set the dropdown index to NONE; for Arresting Agency if the charge does not have a arrest party name set
		If cboArrestPartyName.Items.Count >= 1 AndAlso cboArrestPartyName.SelectedIndex <= 0 Then
			If _selectedCharge Is Nothing Then
				cboArrestPartyName.SelectedIndex = -1
			Else
				If _selectedCharge.ArrestPartyNameID = 0 Then
					cboArrestPartyName.SelectedItem = _PartyNames.GetByPartyNameType(0)
				Else
					cboArrestPartyName.SelectedItem = _PartyNames.Item(_selectedCharge.ArrestPartyNameID)
				End If
			End If
		End If
	End Sub

	''' <summary>
	''' Any change to the party names rebuilds both dropdowns, so they never show a stale list.
	''' </summary>
	Private Sub _PartyNames_ChildChanged(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.BaseItemChangedEventArgs) Handles _PartyNames.ChildChanged
		RepopulatePartyNameDropdowns()
	End Sub

	Private Sub _PartyNames_ItemAdded(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.ItemAddedEventArgs) Handles _PartyNames.ItemAdded
		RepopulatePartyNameDropdowns()
	End Sub

	Private Sub _PartyNames_ItemRemoved(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.ItemRemovedEventArgs) Handles _PartyNames.ItemRemoved
		RepopulatePartyNameDropdowns()
	End Sub

	Public Sub SetFocusToTabControl() Implements IChargeDetails.SetFocusToTabControl
		utcCharge.Focus()
	End Sub

	Public Sub SelectATab(tab As Integer) Implements IChargeDetails.SelectATab
		utcCharge.Tabs(tab).Selected = True
	End Sub

	Public Sub SelectATab(tab As String) Implements IChargeDetails.SelectATab
		utcCharge.Tabs(tab).Selected = True
	End Sub

	Public Sub SetSelectedTab(tab As Integer) Implements IChargeDetails.SetSelectedTab
		utcCharge.SelectedTab = utcCharge.Tabs(tab)
	End Sub

	Public Sub ShowCourtTab() Implements IChargeDetails.ShowCourtTab
		' Only phases I, P and C move the active tab. For any other phase the current active
		' tab is simply reselected.
		Select Case CaseCharge.ChargePhase
			Case "I"
				utcCharge.ActiveTab = utcCharge.Tabs("court")
			Case "P"
				utcCharge.ActiveTab = utcCharge.Tabs("court")
			Case "C"
				utcCharge.ActiveTab = utcCharge.Tabs("sentencing")
		End Select
		utcCharge.ActiveTab.Selected = True
	End Sub

	Private Sub utcCharge_ActiveTabChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabControl.ActiveTabChangedEventArgs) Handles utcCharge.ActiveTabChanged
		' Every tab switch after loading notifies listeners with the new tab key and saves the
		' charge.
		If Not _Loading Then
			RaiseEvent TabChanged(Me, EventArgs.Empty, e.Tab.Key)

			' Saving the charge detail is bypassed while the first load is occurring.
			CaseCharge.Save()
		End If
	End Sub

	Private Sub utcCharge_SelectedTabChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventArgs) Handles utcCharge.SelectedTabChanged
		' Leaving the court tab re-evaluates which court fields are enabled.
		If Not e.PreviousSelectedTab Is Nothing AndAlso e.PreviousSelectedTab.Key = "court" Then
			EnableDisableCourtTab(Nothing)
		End If

		If Not utcCharge.SelectedTab Is Nothing Then
			If utcCharge.SelectedTab.Key.ToLower = "citations" AndAlso Not _ucCitationViewer Is Nothing AndAlso Not _ucCitationViewer.CurrentCitation Is Nothing Then
				_ucCitationViewer.Focus()
			End If
			' This next bit of code will automatically select a row in the restitution tab if it is the next tab selected.
			' A check is made to see if the dispose of the control is being called... without it,
			' validating charges could crash the program when the control selected tab changed event fired
			' while the control was not done disposing (i.e. racing condition)
			If String.Compare(utcCharge.SelectedTab.Key, "restitution", True) = 0 AndAlso Not _ucRestitution Is Nothing AndAlso
			   Not _ucRestitution.fgDetails.Disposing AndAlso
			   _ucRestitution.fgDetails.Rows.Count > _ucRestitution.fgDetails.Rows.Fixed Then
				' Set the row to -1 first, so the move to the first data row is a real change
				' even when that row was already current.
				_ucRestitution.fgDetails.Row = -1
				_ucRestitution.fgDetails.Row = _ucRestitution.fgDetails.Rows.Fixed
			End If

			If String.Compare(utcCharge.SelectedTab.Key, "reopens", True) = 0 Then
				' if we are switching to the reopens tab, then let's reload the reopens for the case charge
				ReopenControl.CaseCharge = CaseCharge
			End If

		End If
	End Sub

	Private Function GetCodeDropdownIndex(control As ComboBox, value As String) As Integer
		For i = 0 To control.Items.Count - 1
			' Every item must be a SentencingCodeItem or the cast throws. -1 means no item
			' matches.
			Dim sentenceCode = CType(control.Items(i), SentencingCodeItem)
			If sentenceCode.Value = value Then
				Return i
			End If
		Next

		Return -1
	End Function

	Private Sub txtAgencyCaseNumber_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtAgencyCaseNumber.Validating
		Dim sWarning As System.Text.StringBuilder

		' This only warns. Validation is never cancelled, so a case number that already exists
		' can still be kept.
		sWarning = cCaseCharge.CheckArrestingCaseNumber(txtAgencyCaseNumber.Text, CaseCharge.CaseID)

		If sWarning.Length > 0 Then
			MessageBox.Show(sWarning.ToString, "Case Number Exists", MessageBoxButtons.OK, MessageBoxIcon.Information)
		End If
	End Sub

	Private Sub txtOBTSNumber_Leave(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtOBTSNumber.Validating
		If _Loading = True Then Exit Sub ' do nothing during form load.

		' if the offender number was blank before, the assignement does not trigger the override.
		' Fix by storing variable during refresh.
		If txtOBTSNumber.Text.Length = 0 OrElse txtOBTSNumber.Text.Length = 10 Then

		Else
			MessageBox.Show("OBTS Number must be 10 characters in length", "Invalid Length", MessageBoxButtons.OK, MessageBoxIcon.Error)
			txtOBTSNumber.Focus()
			e.Cancel = True
			Exit Sub
		End If


		' A change is checked only when the charge already has a number. Both sides are
		' trimmed before comparing.
		If CaseCharge.OBTSNumber.Length > 0 AndAlso txtOBTSNumber.Text.Trim() <> CaseCharge.OBTSNumber.Trim Then
			' An override is asked for only when the setting requires it and the number was
			' set when the charge was loaded.
			If Not _offenderNumberNotSetOnLoad AndAlso CourtGlobal.Globals.Settings.RequireOverrideForOBTSNumber Then
				' an override as actually required to make this change.. this occurs when an offender number changed by offender with in a case... a no no)
				' we should enable an application setting to override this in a pinch
				' therefore, if they click NO, then we should fill the txtOBTSNumber.Text with the correct original value (CaseCharge.OBTSNumber, reloading the original value)
				Using frmOverride As New frmOverride(CaseCharge.ToBaseItem, "Edit OBTS Number")
					If frmOverride.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
						'Operator entered the correct password so we can proceed to saving the change
						CaseCharge.OBTSNumber = txtOBTSNumber.Text.Trim
						CaseCharge.Save()
					Else
						'Operator did not use the correct password, so set the value back to the original value
						txtOBTSNumber.Text = CaseCharge.OBTSNumber.Trim
					End If
				End Using
			End If
		End If
	End Sub

End Class
