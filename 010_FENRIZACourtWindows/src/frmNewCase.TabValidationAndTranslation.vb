' Runs a tabbed new-case wizard around the form's case object. Before the active tab changes, it
' validates the tab being left, but only if that tab was reached by moving forward, and lets the
' user continue anyway. It then requires a court type, an agency for criminal presentations and
' the required parties, creates the case the first time a tab is left, and refreshes or saves for
' the target tab. After a change, it resets judge assignment when the case or court type changed,
' and sets grid draw modes, focus and the Back/Next buttons. SetupTranslation binds each lookup
' control to a CaseFile field, setting up jurisdiction last because it depends on the selected
' agency.
#Region "Imports"

Option Explicit On

Imports System.Drawing

Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.BMDTOs

Imports C1.Win.C1FlexGrid
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.Misc
Imports FENRIZA.DradaNo
Imports FENRIZALib
Imports System.Text
Imports FENRIZA.CitationScanTransmitterInternal

#End Region

#Region "Global Case Routines"

#Region "frmNewCaseAndCitation Class Declaration"

Partial Public Class frmNewCase
	Inherits FENRIZAForm

	#Region "Private Variables"

#End Region

#Region "Controls"

#End Region

#Region "Form Properties"

#End Region

#Region "Tab Validation"

	''' <summary>
	''' Returns True when the user answers No, which the caller uses as e.Cancel. A citation is
	''' validated on its own and the tab key is ignored. Otherwise the tab's key decides which
	''' collections to check. The check runs only when previoustabindex is below the tab's index:
	''' previoustabindex holds the tab left last time, so for example leaving tab 2 back to tab 1
	''' stores 2, and then leaving tab 1 skips validation.
	''' </summary>
	Private Function ValidateTab(tab As Infragistics.Win.UltraWinTabControl.UltraTab, Optional cit As cCitation = Nothing) As Boolean
		Dim cancel As Boolean = False
		Dim validation As cValidation = Nothing
		Dim alllist As New List(Of cValidation)
		Dim sb As StringBuilder

		If cit IsNot Nothing Then
			validation = cit.Validate(Nothing)
			If validation IsNot Nothing Then
				alllist.Add(validation)
			End If
		ElseIf previoustabindex < tab.Index Then
			Select Case tab.Key
				Case "charges"
					validation = _case.Validate(Nothing)
					If validation IsNot Nothing Then
						alllist.Add(validation)
					End If

					alllist.AddRange(_case.CaseParties.Validate(Nothing))
				Case "fees"
					alllist.AddRange(_case.CaseCharges.Validate(Nothing))
				Case "citations"
					alllist.AddRange(_case.CaseFees.Validate(Nothing))
				Case "events"
				' VB cases do not fall through, so "events" adds nothing, while "dockets"
				' validates the case events.
				Case "dockets"
					alllist.AddRange(_case.CaseEvents.Validate(Nothing))
				Case "foreclosure"
					alllist.AddRange(_case.CaseForeclosures.Validate(Nothing))
					alllist.AddRange(_case.CaseParcels.Validate(Nothing))
					alllist.AddRange(_case.CaseRecordings.Validate(Nothing))
			End Select

		End If

		sb = New StringBuilder

		If alllist.Count > 0 Then
			' Results are grouped by Key in sorted order. A result with no messages writes no
			' heading, so only keys with messages appear.
			For Each validation In (From x In alllist Order By x.Key).ToList
				If validation.Validations.Count > 0 Then
					sb.AppendLine(validation.Key)
					For Each valfld In (From x In validation.Validations Order By x.ValidationLevel, x.Type, x.FieldName).ToList
						sb.AppendLine(String.Format("  {0}", valfld.Message))
					Next
				End If
			Next
		End If

		' An empty builder means nothing was reported, so the user is not prompted and False is
		' returned.
		If sb.Length > 0 Then
			sb.Insert(0, "The following problems are present on this tab:" & vbNewLine)
			sb.AppendLine()
			sb.AppendLine("Do you wish to proceed anyway?")

			If MessageBox.Show(sb.ToString, "Validation Problems", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = System.Windows.Forms.DialogResult.No Then
				cancel = True
			End If
		End If

		Return cancel
	End Function

#End Region

#Region "Can Change Tab Evaluation"

	Private Sub utcNewCase_ActiveTabChanging(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabControl.ActiveTabChangingEventArgs) Handles utcNewCase.ActiveTabChanging
		Dim tabname As String

		' The whole check is skipped while a new case is being set up or when there is no case.
		' ActiveTab is still the tab being left here, and e.Tab is the target.
		If _case IsNot Nothing AndAlso _bCreatingNewCase = False Then
			' Is everything on this tab that needs to be validated shaping up up correctly?
			e.Cancel = ValidateTab(utcNewCase.ActiveTab, Nothing)

			If e.Cancel = False Then
				' Has a court type been selected for this case?
				If _case.CourtTypeID = 0 Then
					MessageBox.Show("You must select a court type before entering charges.", "Need Court Type First!", MessageBoxButtons.OK, MessageBoxIcon.Information)
					e.Cancel = True
					Exit Sub
				End If

				'Does the Court Type have a default Plaintiff Party ID? If so, don't check for agency.
				If _case.CourtType.DefaultPlaintiffPartyID = 0 OrElse _case.CourtType.UseAgencyAsPlaintiff Then

					' Has an agency been selected for this case?
					If _case.AgencyID <= 0 AndAlso String.Compare(_case.CourtType.CourtTypePresentations.Items(0).NewCase_CaseTypeDetailFormat, "CRIMINAL", True) = 0 Then
						MessageBox.Show("You must select an agency before entering charges.", "Need Agency First!", MessageBoxButtons.OK, MessageBoxIcon.Information)
						e.Cancel = True
						Exit Sub
					End If
				End If

				' Are required party types present?
				If Not _case.RequiredPartiesPresent AndAlso _formClosing = False Then
					MessageBox.Show("All required Party Types must be entered before continuing case creation." & Environment.NewLine & "Please enter the following missing party types:  " & _case.MissingRequiredPartyTypes(), "Missing Required Parties", MessageBoxButtons.OK, MessageBoxIcon.Information)
					e.Cancel = True
					SelectCaseParties()
					Exit Sub
				End If

				' SelectedTab is still the old tab, so its grid is returned to Normal drawing,
				' undoing the OwnerDraw set when the tab was entered in SelectedTabChanged.
				If utcNewCase.SelectedTab IsNot Nothing Then
					Select Case utcNewCase.SelectedTab.Key.ToLower()
						Case "charges"
							fgCaseCharges.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.Normal

						Case "events"
							fgCaseEvents.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.Normal

						Case "dockets"
							Dim cdgc As ucCaseDocketGridControl = CType(ugbCaseDockets.Controls("ucCaseDocketGridControl"), ucCaseDocketGridControl)
							If cdgc IsNot Nothing Then
								cdgc.CaseDocketGrid.fgDockets.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.Normal
							End If

					End Select
				End If

				If _bCreatingNewCase = False Then
					' Create the case if it has not been created yet.
					If _CreatedCase = False Then
						' The case is created at most once, guarded by _CreatedCase. If creation
						' yields no positive CaseID, the change is cancelled, but the refresh and
						' save below still run.
						CreateNewCase()
					End If
					' Stay on this tab if the case has no case id.
					If _case.CaseID <= 0 Then
						e.Cancel = True
					End If
				End If

				' Refresh data as needed.

				tabname = e.Tab.Key.ToLower()
				' Chosen by the target tab. Each grid tab selects its last row, for example row
				' Count - 1 = 4 in a five-row grid, so that entry continues at the end.
				Select Case tabname
					Case "charges"
						If fgCaseCharges.Rows.Count >= 1 Then
							fgCaseCharges.Select(fgCaseCharges.Rows.Count - 1, 1)
						End If

					Case "events"
						If _case.JudgeID = 0 Then
							pittJudge.Focus()
						Else
							fgCaseEvents.Focus()
						End If

						If fgCaseEvents.Rows.Count >= 1 Then
							fgCaseEvents.Select(fgCaseEvents.Rows.Count - 1, miEventTypeCode)
						End If

					Case "caseinfo"
						If fgParties.Rows.Count >= 1 Then
							fgParties.Select(fgParties.Rows.Count - 1, miPartyType)
						End If

					Case Else
						' Any other target, such as citations or dockets, clears the codefendant
						' base ID and then saves the case and its events.
						_case.BaseCaseIDForCodefendant = 0
						_case.Save()

						_case.CaseEvents.Save()
				End Select

				btnCancel.Visible = (_bCreatingNewCase OrElse DelayAssigningCaseNumber)

				' Tested against the still-selected old tab, so the codefendant button follows the
				' court type's setting when leaving events.
				If String.Compare(utcNewCase.SelectedTab.Key, "events", True) = 0 AndAlso
				_case IsNot Nothing Then
					btnAddCodefendant.Enabled = _case.CourtType.AllowCodefendants
				End If

				' Stored here and read by ValidateTab on the next change to decide whether moving
				' forward triggers validation.
				previoustabindex = utcNewCase.ActiveTab.Index
			End If
		End If

	End Sub

	Private Sub utcNewCase_SelectedTabChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventArgs) Handles utcNewCase.SelectedTabChanged
		If e.Tab Is Nothing Then Exit Sub

		' Both buttons are re-enabled on every change, and the first tab (caseinfo) and last tab
		' (dockets) then disable Back or Next.
		btnBack.Enabled = True
		btnNext.Enabled = True

		Dim tabname As String
		Dim ucdg As ucCaseDocketGridControl
		If e.PreviousSelectedTab IsNot Nothing Then
			tabname = e.PreviousSelectedTab.Key.ToUpper()
			Select Case tabname
				Case "CASEINFO"

					' Runs only for a case with a create date whose case type was already
					' recorded. If, for example, the case type went from 3 to 5 or the court type
					' changed, division and judge are cleared and reassigned.
					If _case.CreateDate > Date.MinValue AndAlso _caseTypeID > 0 Then
						If _caseTypeID <> _case.CaseTypeID OrElse
					_courtTypeID <> _case.CourtTypeID Then
							_case.DivisionID = 0
							_case.JudgeID = 0
							_case.AssignJudge()
						End If
					End If

					' The snapshot is taken each time caseinfo is left, so the next comparison is
					' against the values seen then.
					_caseTypeID = _case.CaseTypeID
					_courtTypeID = _case.CourtTypeID
			End Select
		End If

		tabname = e.Tab.Key.ToLower()
		Select Case tabname
			Case "caseinfo"
				pittCourtType.Focus()
				btnBack.Enabled = False

			Case "charges"
				fgCaseCharges.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
				fgCaseCharges.Focus()

			Case "dockets"
				ucdg = CType(ugbCaseDockets.Controls("ucCaseDocketGridControl"), ucCaseDocketGridControl)
				If ucdg IsNot Nothing Then
					ucdg.CaseDocketGrid.fgDockets.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
					ucdg.pnlGridControl.Refresh()
				End If
				btnNext.Enabled = False

			Case "events"
				fgCaseEvents.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
				fgCaseEvents.Focus()

			Case "citations"
				If _ucCitationViewer IsNot Nothing Then
					_ucCitationViewer.CitationControl.Focus()
				End If

		End Select
	End Sub

#End Region

#Region "Translations"

	''' <summary>
	''' Each lookup is pointed at a CaseFile field and given its display source before Init.
	''' pittCaseType must run before pitlCaseTypeDescription because both use _AllowedCaseTypes,
	''' which is filled there.
	''' </summary>
	Protected Sub SetupTranslation()
		With pitlCourtTypeDescription
			.FENRIZASelectedObject = CaseFile
			.FENRIZAValueFieldName = "CourtTypeID"
			.NULLText = "(Not Selected)"
			.SetTranslationFromFieldDefaults()
			.Init()
		End With

		With pitlAgency
			.FENRIZASelectedObject = CaseFile
			.FENRIZAValueFieldName = "AgencyID"
			.NULLText = "(Not Selected)"
			.SetTranslationFromFieldDefaults()
			.Init()
		End With

		With pitlJurisdictionDescription
			.FENRIZASelectedObject = CaseFile
			.FENRIZAValueFieldName = "JurisdictionID"
			.NULLText = "(Not Selected)"
			.SetTranslationFromFieldDefaults()
			.Init()
		End With

		With pitlCustodyLocation
			.FENRIZASelectedObject = CaseFile
			.FENRIZAValueFieldName = "CustodyLocationCode"
			.NULLText = "(Not Selected)"
			.SetTranslationFromFieldDefaults()
			.Init()
		End With

		With pitlJudge
			.FENRIZASelectedObject = CaseFile
			.FENRIZAValueFieldName = "JudgeID"
			.NULLText = "(Not Selected)"
			.SetTranslationFromFieldDefaults()
			.Init()
		End With

		With ptlCountyBranch
			.FENRIZASelectedObject = CaseFile
			.FENRIZAValueFieldName = "CountyBranchID"
			.NULLText = "(Not Selected)"
			.SetTranslationFromFieldDefaults()
			.Init()
		End With

		With pittCourtType
			.FENRIZASelectedObject = CaseFile
			.FENRIZAValueFieldName = "CourtTypeID"
			.SetTranslationFromFieldDefaults()

			' Court and case type choices are limited to collections filtered by create
			' permissions and kept in fields for later use.
			_AllowedCourtTypes = CourtGlobal.Globals.CourtTypes.GetCollectionByCreatePermissions(False)
			.FENRIZADisplayClassObject = _AllowedCourtTypes

			.Init()
		End With

		With pittCaseType
			.FENRIZASelectedObject = CaseFile
			.FENRIZAValueFieldName = "CaseTypeID"
			.SetTranslationFromFieldDefaults()

			_AllowedCaseTypes = CourtGlobal.Globals.CaseTypes.GetCollectionByCreatePermissions()
			.FENRIZADisplayClassObject = _AllowedCaseTypes

			.Init()
		End With

		With pitlCaseTypeDescription
			.FENRIZASelectedObject = CaseFile
			.FENRIZAValueFieldName = "CaseTypeID"
			.SetTranslationFromFieldDefaults()
			.FENRIZADisplayClassObject = _AllowedCaseTypes

			.NULLText = "(Not Selected)"
			.Init()
		End With

		With pittJudge
			.FENRIZASelectedObject = CaseFile
			.FENRIZAValueFieldName = "JudgeID"
			.SetTranslationFromFieldDefaults()
			.FENRIZADisplayClassObject = CourtGlobal.Globals.PartyJudges

			.Init()
		End With

		With pittAgency
			.FENRIZASelectedObject = CaseFile
			.FENRIZAValueFieldName = "AgencyID"
			.SetTranslationFromFieldDefaults()
			.FENRIZADisplayClassObject = CourtGlobal.Globals.PartyAgencies
			.Init()
		End With

		With pittCustodyLocation
			.FENRIZASelectedObject = CaseFile
			.FENRIZAValueFieldName = "CustodyLocationCode"
			.SetTranslationFromFieldDefaults()
			.Init()
		End With

		' Runs last because it reads pittAgency.Value, which is bound just above.
		SetupJurisdictionTranslation()
	End Sub

	''' <summary>
	''' Lists only the agency's jurisdictions when an agency is found and the court type has no
	''' default jurisdiction. If the court type's DefaultJurisdictionID is 7, for instance, the
	''' global list is used even with an agency selected. DetermineJurisdiction then sets the case's
	''' jurisdiction.
	''' </summary>
	Private Sub SetupJurisdictionTranslation()
		Dim bDefaultJurisdiction As Boolean = False
		If CaseFile.CourtType IsNot Nothing Then
			If CaseFile.CourtType.DefaultJurisdictionID > 0 Then
				bDefaultJurisdiction = True
			End If
		End If

		Dim agency As cPartyAgency = CType(CourtGlobal.Globals.PartyAgencies.Item(CIntFromObj(pittAgency.Value)), cPartyAgency)

		With pittJurisdiction
			.FENRIZASelectedObject = CaseFile
			.FENRIZAValueFieldName = "JurisdictionID"
			.SetTranslationFromFieldDefaults()

			If agency IsNot Nothing AndAlso bDefaultJurisdiction = False Then
				.FENRIZADisplayClassObject = agency.Jurisdictions
			Else
				.FENRIZADisplayClassObject = CourtGlobal.Globals.Jurisdictions
			End If
			.Init()
		End With

		CaseFile.DetermineJurisdiction()
	End Sub

#End Region

End Class

#End Region

#End Region
