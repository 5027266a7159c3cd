' Reconfigures the new-case form for the case's court type, checks required party types before a
' case is finished, and handles edits in the case charges grid. DoCourtType rebuilds the question
' grid, the party list, the case type and county branch lists, the party type map and, when their
' panels are shown, the charges grid and events control, using the court type and its
' presentation. Both finish buttons run AllRequiredPartyTypesPresent before FinishAndAdd. The
' codefendant button first saves an unsaved case so its ID can go into CodefendentBaseCaseID. Each
' charge row keeps its cCaseCharge in the row's UserData, and AddCaseChargeRow(Nothing) runs after
' every grid edit.
Imports System.Text
Imports System.ComponentModel
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.DradaNo
Imports FENRIZA.GalsaLix
Imports FENRIZA.Lib
Imports FENRIZALib.Conversion
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Spellchecker
Imports FENRIZA.Court.MDIBaseForm
Imports FENRIZA.Court.CommonGlobalFunctions

Partial Public Class frmNewCaseSimple
	Inherits FENRIZAForm

#Region "Class Level Vars"
#End Region

	''' <summary>
	''' Checks every global party type that belongs to the case's court type and is marked Required.
	''' Each one needs a case party of that type whose PartyID is above zero, so a default row with
	''' PartyID 0 does not count. At the first missing type it shows that type's description and
	''' returns False. It returns True when no type is required.
	''' </summary>
	Private Function AllRequiredPartyTypesPresent() As Boolean
		Dim bFound As Boolean = False

		For Each cpt As cCasePartyType In Globals.CasePartyTypes
			If cpt.CourtTypeID = Me._case.CourtTypeID AndAlso cpt.Required Then
				' Reset for each required type, so a match found for the previous type does not
				' carry over.
				bFound = False

				For Each cp As cCaseParty In Me._case.CaseParties
					If cp.CasePartyType = cpt.CasePartyType AndAlso cp.PartyID > 0 Then
						bFound = True
						Exit For
					End If
				Next

				If Not bFound Then
					MessageBox.Show("Can not create case without Party Type: " & cpt.Description, _
									"Missing Party", _
									MessageBoxButtons.OK, _
									MessageBoxIcon.Information)
					Return False
				End If
			End If
		Next

		Return True
	End Function

	''' <summary>
	''' The court type picker is re-enabled once validation passes, whether or not FinishAndAdd
	''' created a case. The form closes only when a case was created and auto-close is checked.
	''' </summary>
	Private Sub btnFinishAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFinishAdd.Click
		If AllRequiredPartyTypesPresent() = True Then
			Dim lCreated As Boolean = Me.FinishAndAdd()
			Me.pittCourtType.Enabled = True

			If lCreated AndAlso Me.chkAutoClose.Checked Then
				_FinishedOrCanceled = True
				Me.Close()
			End If
		End If
	End Sub

	Private Sub btnAddCodefendant_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddCodefendant.Click
		If AllRequiredPartyTypesPresent() = True Then
			Dim sDefIdentifier As String = "A"

			If Me._case.CourtType Is Nothing = False Then sDefIdentifier = Me._case.CourtType.FirstDefendantIdentifier

			Dim iCourtTypeID As Integer = Me._case.CourtTypeID

			Dim sec As String = Me._case.GetNextAvailableCaseNumberLetter(sDefIdentifier)

			' An ID of zero or less means the case is not saved yet. Saving it gives the ID that
			' DoCourtType reads through CodefendentBaseCaseID to copy year, sequence number and
			' open date for the codefendant's number.
			If Me._case.ID <= 0 Then
				Me._case.BaseCaseIDForCodefendant = 0
				Me._case.Save()
			End If
			Me.CodefendentBaseCaseID = Me._case.ID
			Me.FinishAndAdd()
		End If
	End Sub


	''' <summary>
	''' The codefendant button is disabled first, so an early exit for CourtTypeID 0 leaves it
	''' disabled. The reset flag is only passed on to NewCasePartyTypes.
	''' </summary>
	Public Sub DoCourtType(Optional ByVal reset As Boolean = False)

		Me.btnAddCodefendant.Enabled = False

		If _case.CourtTypeID = 0 Then
			Exit Sub
		End If

		' Applies when the court type has case types but the user may create none of them. After
		' the message, the form closes only when exactly one court type allows creation. Otherwise
		' setup continues with the same court type.
		If Me._case.CourtType.CaseTypesByPermissions.Count = 0 AndAlso _case.CourtType.CaseTypes.Count > 0 Then

			Dim errMsg As New StringBuilder
			errMsg.AppendLine("You do not have rights to create cases for any case types within this court type.")
			errMsg.AppendLine("Please select another court type or see an administrator to review your permissions.")

			MessageBox.Show(errMsg.ToString(), _
											"Cannot Create Case", _
											MessageBoxButtons.OK, _
											MessageBoxIcon.Information)

			If Globals.CourtTypes.GetCollectionByCreatePermissions(False).Count = 1 Then
				Me.Close()
				Exit Sub
			End If

		End If

		If Me._case.CourtType Is Nothing = False Then
			Me.pitlCourtTypeDescription.NULLText = Me._case.CourtType.CourtTypeDescription
			Me.pitlCourtTypeDescription.Init()
		End If

		' When no presentation exists for the current CaseTypeID, the panels below keep their
		' current visibility.
		Dim pres As cCourtTypePresentation = Me._case.CourtType.Presentation(Me._case.CaseTypeID)

		' The old question grid is disposed before a new one is bound to _case. The new grid's
		' first row is hidden.
		Me.RemoveControlsFromContainer(Me.pnlQACase)
		Dim ngc As New ucNewCaseQAGrid(Me._case)
		ngc.Dock = DockStyle.Fill
		ngc.qaNewCase.Rows(0).Visible = False
		Me.pnlQACase.Controls.Add(ngc)
		ngc.Focus()

		'show/hide options in the left column from court type presentation
		If pres Is Nothing = False Then
			Me.pnlWarrants.Visible = pres.NewCase_ShowProcessActions
			Me.pnlEvents.Visible = pres.NewCase_ShowEvents
			Me.ugbCaseFees.Visible = pres.NewCase_ShowCaseFees
			Me.ugbCaseCharges.Visible = pres.NewCase_ShowCaseCharges

			Me.pnlCharges.Visible = pres.NewCase_ShowCaseCharges

			Me.fgParties.Cols.Item(Me.miAttorney).Visible = pres.NewCase_ShowAttorneys
			Me.fgParties.Cols.Item(Me.miAttorneyType).Visible = pres.NewCase_ShowAttorneys

		End If

		' These two panels end up hidden, whatever the presentation set above.
		Me.ugbCaseFees.Visible = False
		Me.pnlWarrants.Visible = False

		' Runs only for a case not yet saved (CaseID 0). Rows are deleted from the end so the
		' remaining indices stay valid. With a codefendant base case, rows of type "JDG" survive
		' and the rest go. For example, rows DEF, PLT, JDG with base case 12 leave only JDG; with
		' no base case all three are deleted.
		If Me.CaseParties.Count > 0 AndAlso Me.CaseFile.CaseID = 0 Then

			For I As Integer = (Me.CaseParties.Count - 1) To 0 Step -1
				If _CodefendentBaseCaseID <= 0 OrElse Me.CaseParties.Items(I).CasePartyType <> "JDG" Then
					Me.CaseParties.Items(I).Delete(True)
				End If
			Next
		End If

		Me.CaseFile.CaseParties.CreateDefaultParties(False)
		Me.AddMissingPartyTypes()
		Me.DisplayCaseParties()


		If Me._case.CourtType.DefaultJurisdictionID <> 0 Then
			Me.CaseFile.JurisdictionID = Me._case.CourtType.DefaultJurisdictionID
		End If

		If Me._case.CourtType.DefaultAgencyID <> 0 Then
			Me.CaseFile.AgencyID = Me._case.CourtType.DefaultAgencyID
		End If

		' DropDown lets the user type free text into the case type box, while DropDownList allows
		' only listed items.
		If Me._case.CourtType.AllowCodefendants = True Then
			Me.cboCaseType.DropDownStyle = ComboBoxStyle.DropDown
		Else
			Me.cboCaseType.DropDownStyle = ComboBoxStyle.DropDownList
		End If

		' The DataSource is cleared before Items.Clear, because WinForms throws when Items is
		' changed on a bound ComboBox.
		Me.cboCaseType.DataSource = Nothing
		' With no case types, the box shows the defendant identifier as text, is disabled, and
		' CaseTypeID is forced to 0.
		If Me._case.CourtType.CaseTypes.Count = 0 Then
			Me.cboCaseType.Items.Clear()

			'set basecase df1 = a
			Dim sDefIdentifier As String = "A"

			If Me._case.CourtType Is Nothing = False Then sDefIdentifier = Me._case.CourtType.FirstDefendantIdentifier


			If Me.CodefendentBaseCaseID <> 0 Then
				' A codefendant without a number takes the next free letter from the base case,
				' plus its year, sequence and open date. The case number and uniform number are
				' then assigned from those values.
				If Me._case.CaseNumber = String.Empty Then
					Dim cidc As cCase = Globals.OpenGlobalCase(Me.CodefendentBaseCaseID)
					If Not cidc Is Nothing Then
						sDefIdentifier = cidc.GetNextAvailableCaseNumberLetter(sDefIdentifier)
						Me._case.CaseOpenYear = cidc.CaseOpenYear
						Me._case.CaseSequenceNumber = cidc.CaseSequenceNumber

						Me._case.DefendantIdentifier = sDefIdentifier
						Me._case.CaseOpenDate = cidc.CaseOpenDate

						Me._case.CaseNumber = Me._case.CourtType.AssignCaseNumber(Me._case, False)
						Me._case.UniformCaseNumber = Me._case.CourtType.AssignCaseNumber(Me._case, True)

						' The base case's open date is only needed while AssignCaseNumber runs, so
						' it is cleared again afterwards.
						Me._case.CaseOpenDate = Nothing

						Globals.CloseGlobalCase(cidc, False)
						Me.pittCourtType.Readonly = True
					End If
				Else
					' A codefendant that already has a number keeps its own identifier.
					sDefIdentifier = Me._case.DefendantIdentifier
				End If
			End If

			Me.cboCaseType.Text = sDefIdentifier

			Me.cboCaseType.Enabled = False
			Me._case.CaseTypeID = 0

		Else
			Me.cboCaseType.Items.Clear()
			Me.cboCaseType.DisplayMember = "CaseTypeWithDescription"
			Me.cboCaseType.ValueMember = "CaseTypeID"

			' Binds only the case types the user has permission for, sorted by CaseType, showing
			' the description and storing CaseTypeID.
			Dim types As cCaseTypes = Me._case.CourtType.CaseTypesByPermissions
			types.Sort("CaseType")

			Me.cboCaseType.DataSource = types

			Me.cboCaseType.Enabled = True
		End If

		Dim bHasCounties As Boolean = Me._case.CourtType.UseBranch
		Me.lblCountyBranch.Visible = bHasCounties
		Me.ptlCountyBranch.Visible = bHasCounties
		Me.cboCountyBranch.Visible = bHasCounties

		' The county branch list is rebuilt from scratch each time and sorted by CountyBranchCode.
		If bHasCounties = True Then

			Dim countyBdy As DataTable = Globals.CountyBranches.GetDataViewSorted("CountyBranchCode", "", False).ToTable()
			Me.cboCountyBranch.DataSource = Nothing
			Me.cboCountyBranch.Items.Clear()
			Me.cboCountyBranch.DisplayMember = "CountyBranchCode"
			Me.cboCountyBranch.ValueMember = "CountyBranchID"
			Me.cboCountyBranch.DataSource = countyBdy
		End If

		' When numbers are not assigned automatically, the user enters one. The title bar is
		' refreshed only if the dialog returns OK.
		If Me._case.CourtType.AutoAssignCaseNumber = False Then
			Using dlg As New frmEditCaseNumber(Me._case, False)
				If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
					Me.ShowCaseNumberInTitlebar()
				End If
			End Using
		End If

		Dim styParty As C1.Win.C1FlexGrid.CellStyle = Me.fgParties.Styles("CasePartyType")

		' Maps each CasePartyType code in the party grid to its Description for display.
		Dim casePartyTypes As DataTable = Me._case.NewCasePartyTypes(reset).GetDataTable()
		styParty.DataMap = New MultiColumnDictionary(casePartyTypes, "CasePartyType", New String() {"Description"}, 0)

		If Me._case.CourtType Is Nothing = False Then
			' The compare ignores case, so "Criminal" also matches. The label also needs a
			' previous defendant ID above zero.
			Me.lblAddPreviousDEF.Visible = String.Compare(Me._case.CourtType.Category, "CRIMINAL", True) = 0 _
			AndAlso Me._previousDefendantID > 0

		Else
			Me.lblAddPreviousDEF.Visible = False
		End If

		' The charges panel's visibility follows NewCase_ShowCaseCharges, so the grid is set up
		' only for court types that show charges.
		If Me.pnlCharges.Visible = True Then
			Me.InitFGCharge()
		End If

		' Any earlier events control is disposed and replaced with one bound to the current _case.
		If Me.pnlEvents.Visible Then
			Dim ParentControl As Control = Me.pnlEvents
			Me.RemoveControlsFromContainer(ParentControl)

			Dim ucGCaseEvents As New ucGeneralCaseEvents(Me._case)
			ucGCaseEvents.Name = "ucGeneralCaseEvents"
			ucGCaseEvents.Dock = DockStyle.Fill
			Me.pnlEvents.Controls.Add(ucGCaseEvents)
			ucGCaseEvents.BringToFront()
		End If

		If Me.pnlWarrants.Visible Then
			Dim ParentControl As Control = Me.pnlWarrants
			Me.RemoveControlsFromContainer(ParentControl)

			Dim ucGProcessActions As New ucGeneralProcessActions(Me._case)
			ucGProcessActions.Name = "ucGeneralProcessActions"
			ucGProcessActions.Dock = DockStyle.Fill
			Me.pnlWarrants.Controls.Add(ucGProcessActions)
			ucGProcessActions.BringToFront()
		End If

	End Sub

	''' <summary>
	''' Children are removed from last to first so each Remove leaves the lower indices unchanged.
	''' Each child is disposed after removal.
	''' </summary>
	Private Sub RemoveControlsFromContainer(ByRef ParentControl As Control)
		Dim thisControl As Control = Nothing
		For C As Integer = ParentControl.Controls.Count - 1 To 0 Step -1
			thisControl = ParentControl.Controls.Item(C)
			ParentControl.Controls.Remove(thisControl)
			thisControl.Dispose()
		Next

	End Sub

	Private Sub _case_BaseClassSaveBegin(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.FENRIZABaseClassItem.BaseClassSaveBeginEventArgs) Handles _case.BaseClassSaveBegin
		' Records a judge assignment history row only when the save changes JudgeID and the case
		' had no judge when loaded (JudgeIDFromLoad 0). The assigned date comes from the database
		' clock, not the local machine.
		If Me._case Is Nothing = False _
		AndAlso e.FieldChangeCollection Is Nothing = False _
		AndAlso e.FieldChangeCollection.Contains("JudgeID") _
		AndAlso Me._case.JudgeIDFromLoad = 0 Then
			Dim hist As New cCaseJudgeAssignmentHistory(CourtGlobal.DataLayer.DataBase, CourtGlobal.DataLayer.Globals)
			hist.CaseID = Me._case.CaseID
			hist.JudgeID = Me._case.JudgeID
			hist.AssignedDate = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime()
			hist.Save()
		End If
	End Sub

	''' <summary>
	''' Fills default parties, then opens a party search for each party with PartyID 0, titled with
	''' that party type's description. Cancelling leaves that party empty. Any exception is reported
	''' through ShowError rather than thrown.
	''' </summary>
	Private Sub SelectCaseParties()
		Try
			Me.CaseParties.CreateDefaultParties(False)

			For Each p As cCaseParty In Me.CaseParties
				If p.PartyID = 0 Then
					Dim partyQuery As New frmSearchParty(Me._sChar)
					partyQuery.Text = "Select " & Globals.Lookups.GetDescriptionForCode(p.CasePartyType, "CasePartyType")
					If partyQuery.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
						p.Party = partyQuery.Party
					End If
					partyQuery.Dispose()
					partyQuery = Nothing
				End If
			Next

			Me.DisplayCaseParties()
		Catch ex As Exception
			CourtGlobal.ShowError(ex, "")
		End Try
	End Sub

	Private Sub InitFGCharge()
		' Cuts the grid back to its header row before the editors and styles are rebuilt.
		' AddCaseChargeRow(Nothing) then adds a row at the end.
		Me.fgCaseCharges.Rows.Count = 1

		Dim ptgil As New FENRIZAIndTranslatedTextBox
		ptgil.UseTextOnFlexGrid = False
		ptgil.FENRIZADisplayClassObject = Globals.Lookups
		ptgil.FENRIZAShowLookupButton = True
		With ptgil
			.SetTranslationFromFieldDefaults("tblCaseCharge", "InitialChargeStatus")
			.ShowMessageBoxOnError = False
			.BorderStyle = BorderStyle.None
			.Init()
		End With

		Me.fgCaseCharges.DrawMode = DrawModeEnum.OwnerDraw

		Dim stategenerated As CellStyle = Me.fgCaseCharges.Styles.Add("InitialStatuteID")
		stategenerated.BackgroundImage = My.Resources.Window_Search_16
		stategenerated.BackgroundImageLayout = ImageAlignEnum.RightCenter

		Me.fgCaseCharges.Styles.Add("InitialChargeStatus").Editor = ptgil

		Me.ttbInitialCaseCharge = New ucIndTranslatedTextBox
		Me.ttbInitialCaseChargeTextBox = Me.ttbInitialCaseCharge.TextBox
		With Me.ttbInitialCaseCharge.TextBox
			.UseTextOnFlexGrid = False
			.FENRIZADisplayClassObject = Globals.Statutes
			.SetTranslationFromFieldDefaults("tblCaseCharge", "InitialStatuteID")

			' This setting decides whether the statute lookup displays the code together with its
			' description.
			If CourtGlobal.Settings.ShowChargeDescriptionInNewCase Then
				.FENRIZALookupDisplayField = "UserDefinedCodeAndDescription"
			End If

			.FENRIZAShowLookupButton = True
			.ShowMessageBoxOnError = False
			.BorderStyle = BorderStyle.None

			' The statute lookup lists only statutes whose Active field equals "True", compared
			' without regard to case.
			.FENRIZAFilter.CaseInsensitive = True
			.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.ctEqualTo
			.FENRIZAFilter.Field = "Active"
			.FENRIZAFilter.Value = "True"

			.Init()
		End With
		Me.fgCaseCharges.Cols("InitialStatuteID").Editor = Me.ttbInitialCaseCharge

		Dim ptgiAgencyBox As New FENRIZAIndTranslatedTextBox
		ptgiAgencyBox.UseTextOnFlexGrid = False
		ptgiAgencyBox.FENRIZADisplayClassObject = Globals.PartyAgencies
		With ptgiAgencyBox
			.SetTranslationFromFieldDefaults("tblCaseCharge", "ArrestingAgencyID")
			.ShowMessageBoxOnError = False
			.BorderStyle = BorderStyle.None
			.Init()
		End With
		Me.fgCaseCharges.Cols("ArrestingAgencyID").Editor = ptgiAgencyBox

		'No Cell
		Dim ncs As CellStyle = Me.fgCaseCharges.Styles.Add("NoCell")
		' The background and foreground colours are the same, so any text in a NoCell cell cannot
		' be seen.
		ncs.DataType = Type.GetType("System.String")
		ncs.Border.Style = BorderStyleEnum.None
		ncs.BackColor = Color.AliceBlue
		ncs.ForeColor = Color.AliceBlue

		' One date box serves as editor for both date columns and the ArrestDate style. Its
		' MaxDate is set once, here, from the database's current time.
		Dim ofd As New GalsaLix.CourtDateBox
		ofd.BorderStyle = BorderStyle.None
		ofd.MaxDate = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime
		Me.fgCaseCharges.Cols("ArrestDate").Editor = ofd
		Me.fgCaseCharges.Cols("OffenseDate").Editor = ofd

		Dim adstyle As CellStyle = Me.fgCaseCharges.Styles.Add("ArrestDate")
		adstyle.Editor = ofd
		adstyle.Border.Style = BorderStyleEnum.Double

		adstyle.Border.Color = Color.FromArgb(127, 157, 185)
		adstyle.BackColor = SystemColors.Window
		adstyle.ForeColor = SystemColors.WindowText

		Me.AddCaseChargeRow(Nothing)
	End Sub

	Private Sub fgCaseCharges_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCaseCharges.AfterEdit
		' The row's charge object is created on the first edit and stored in UserData, so later
		' edits of the same row update the same cCaseCharge.
		Dim ro As Row = Me.fgCaseCharges.Rows(e.Row)
		Dim cse As cCaseCharge = Nothing

		If Me.fgCaseCharges.Rows(e.Row).UserData Is Nothing = False Then
			cse = CType(Me.fgCaseCharges.Rows(e.Row).UserData, cCaseCharge)
		Else
			cse = Me.CaseFile.CaseCharges.CreateNew
			ro.UserData = cse
		End If

		' ArrestPartyNameID is filled only when the first defendant has a party with exactly one
		' name.
		If Me._case.CaseParties.GetDefendant(1) IsNot Nothing AndAlso Me._case.CaseParties.GetDefendant(1).Party Is Nothing = False _
		AndAlso Me._case.CaseParties.GetDefendant(1).Party.PartyNames.Count = 1 Then
			cse.ArrestPartyNameID = Me._case.CaseParties.GetDefendant(1).Party.PartyNames.Items(0).PartyNameID
		End If

		' Columns are handled by index: 1 statute, 7 arresting agency, 8 arresting case number, 9
		' bond. Every other column is copied into the charge by column name through FieldByName.
		Select Case e.Col

			Case 1
				Dim statuteID As Integer = CIntFromObj(Me.fgCaseCharges(e.Row, 1))

				' An unknown statute ID becomes 0. A known statute whose default court type is set
				' and differs from the case's court type triggers a prompt, if the court type asks
				' for that warning. For example, a statute defaulting to court type 3 on a court
				' type 5 case prompts, and answering No stores 0. Any answer other than Yes or OK
				' clears the statute.
				If Globals.Statutes.Contains(statuteID) Then
					Dim thisStatute = Globals.Statutes.Item(statuteID)

					If thisStatute.DefaultCourtTypeID > 0 AndAlso Me._case.CourtType.WarningCourtTypeStatute AndAlso thisStatute.DefaultCourtTypeID <> Me._case.CourtTypeID Then
						Dim result = FENRIZA.Court.CourtControls.frmDontAskMessageBox.ShowMessage("The statute " & thisStatute.ToString & " should be used for " _
																																				 & Globals.CourtTypes.Item(thisStatute.DefaultCourtTypeID).CourtType & " cases." & vbCrLf _
																																				 & "This case has been created as a " & Globals.CourtTypes.Item(Me._case.CourtTypeID).CourtType & " case." & vbCrLf _
																																				 & "Are you sure you want to continue?", _
																																				 "ASKShowStatuteWarning", _
																																				 "Invalid Statute For " + Globals.CourtTypes.Item(Me._case.CourtTypeID).CourtType + " Case", _
																																					MessageBoxButtons.YesNo, _
																																					"Do not &warn me about this anymore", _
																																					False)

						If result <> System.Windows.Forms.DialogResult.Yes AndAlso result <> System.Windows.Forms.DialogResult.OK Then
							cse.InitialStatuteID = 0
						Else
							cse.InitialStatuteID = statuteID
							If cse.CitationID > 0 Then
								Me._Citation = cse.Citation
							End If
						End If
					Else
						cse.InitialStatuteID = statuteID
						If cse.CitationID > 0 Then
							Me._Citation = cse.Citation
						End If
					End If
				Else
					cse.InitialStatuteID = 0
				End If

				Me.PrepopulateCaseCharge()


				Me.UpdateCaseChargeRow(Me.fgCaseCharges.Rows(e.Row))

			Case 7
				cse.ArrestingAgencyID = CIntFromObj(Me.fgCaseCharges(e.Row, 7))

			Case 8
				' The duplicate case number check only informs the user. The entered value is
				' still stored in the charge.
				Dim str As StringBuilder = cCaseCharge.CheckArrestingCaseNumber(StringFromObject(Me.fgCaseCharges.Rows(e.Row).Item(8)), 0)

				If str.Length > 0 Then
					MessageBox.Show(str.ToString, "Case Number Exists", MessageBoxButtons.OK, MessageBoxIcon.Information)
				End If

				cse.FieldByName(Me.fgCaseCharges.Cols(e.Col).Name) = ro(e.Col)

			Case 9

				' When CheckForBonds returns Nothing, the cell is emptied, reselected and the edit
				' cancelled. Otherwise the bond amount is appended to the cell. For example, "B12"
				' with an amount of 1500 becomes "B12 ($1,500.00)".
				Dim sBondAmount As String = Convert.ToString(Me.fgCaseCharges(e.Row, 9)).Trim

				Dim bond = Me.CheckForBonds(sBondAmount, cse)

				If bond Is Nothing Then
					Me.fgCaseCharges(e.Row, e.Col) = String.Empty
					Me.fgCaseCharges.Select(e.Row, e.Col)
					e.Cancel = True
				Else
					Me.fgCaseCharges(e.Row, e.Col) = String.Concat(Me.fgCaseCharges(e.Row, e.Col).ToString(), " (", bond.BondAmount.ToString("$#,##0.00"), ")")
				End If
			Case Else
				cse.FieldByName(Me.fgCaseCharges.Cols(e.Col).Name) = ro(e.Col)

		End Select

		' Runs after every edit, including the cancelled bond case.
		Me.AddCaseChargeRow(Nothing)

	End Sub


	Private Sub fgCaseCharges_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgCaseCharges.GotFocus

	End Sub

End Class
