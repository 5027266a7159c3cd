Imports System.ServiceProcess.ServiceBase
Imports System.Math
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Xml.XPath

Imports FENRIZA.GalsaLix
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.SharedRemoting

Imports Infragistics.Win.UltraWinTabControl
Imports FENRIZA.Court.Windows.frmNewCase.eEventProcessOption
Imports FENRIZA.Court.Business.cBaseCase
Imports FENRIZA.Utility
Imports FENRIZA.Court.Constants.cPartyTypes
Imports FENRIZA.Court.Constants.cCCConstants
Imports FENRIZA.Court.Business.cBaseSchedulePattern
Imports FENRIZA.Court.Constants.cCourtTypes
Imports FENRIZA.Court.Constants.cBaseStatute
Imports FENRIZA.Court.Business.cBaseSchedule
Imports FENRIZA.Court.Constants.cMaintenanceSets
Imports FENRIZA.Court.Constants.cEvents
Imports FENRIZA.Court.Constants.cDockets
Imports FENRIZA.Court.Constants.cPleas
Imports FENRIZA.Court.Constants.cFindings
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.IO
Imports System.Drawing.Printing
Imports FENRIZA.Court.Constants.cReportResultProcessorTypes
Imports FENRIZA.Court.Constants.cStatuteCodes
Imports FENRIZA.Court.Constants.cDefendantTypes
Imports FENRIZA.Court.Constants.cUserDefinedGroups
Imports FENRIZA.Court.Constants.cDispositions
Imports FENRIZA.Court.Constants.cFindingReasons
Imports FENRIZA.SharedRemoting.FENRIZABaseClass
Imports C1.Win.C1FlexGrid
Imports FENRIZA.FENRIZALib
Imports FENRIZA.Court.Windows.frmNewCase
Imports FENRIZA.UserInterface
Imports FENRIZA.Court.Business.cBaseCitation
Imports FENRIZA.Court.Constants
Imports FENRIZA.Court.Business.cPhaseStatuteCharges
Imports FENRIZA.Court.Constants.cPleaTypes
Imports FENRIZA.SharedRemoting.FENRIZABaseClassItem
Imports FENRIZA.SharedRemoting.FENRIZABaseClasses
Imports FENRIZA.Court.Constants.cReportDestinationTypes
Imports FENRIZA.SharedRemoting.Common
Imports FENRIZA.Utility.FENRIZALib
Imports FENRIZA.Utility.Types
Imports FENRIZA.Workstation.Windows
Imports FENRIZA.Court.Constants.cResultCodes
Imports FENRIZA.Court.Constants.cCodeCodes
Imports Infragistics.Win.UltraWinToolbars
Imports FENRIZA.Court.Constants.cUserDefinedCodes
Imports FENRIZA.Court.Business.CollectionDictionary
Imports FENRIZA.Court.Constants.cMaintenanceTableNames
Imports FENRIZA.Court.Constants.cCourtEventEvents
Imports FENRIZA.Court.Constants.cCharges
Imports FENRIZA.Court.Windows.frmNewCase.eTab
Imports FENRIZA.Court.Business.cBaseSettings
Imports System.Linq
Imports Microsoft.VisualBasic.CallType
Imports FENRIZA.Utility.FENRIZAFileIO
Imports PrintInformation = CrystalDecisions.Shared.PrintInformation
Imports FENRIZA.Court.Business.cBaseJudge
Imports FENRIZA.Court.Business.c85QuestionChoice
Imports FENRIZA.Court.DataLayer
Imports FENRIZA.Court.Business.cCaseCharge
Imports CitationScanTransmitterInternal
Imports CourtControls

Partial Public Class frmNewCase
	Inherits FENRIZA.DradaNo.FENRIZAForm

#Region " Properties "

#End Region

#Region " Object Variables "



	' The following are used to control the browsing of a previous citation.

#End Region

#Region " Controls "

#End Region

#Region " Case Charge Grid Methods "

#Region " Event Handlers "

#End Region


#Region " Methods and Functions "

	''' <summary>
	''' Executes when the user 'completes' a page of information related to this new case
	''' being created.
	''' </summary>
	Private Sub NextPage()


		If utcNewCase.SelectedTab Is Nothing OrElse
		   (utcNewCase.SelectedTab.Index <> utcNewCase.Tabs.Count - 1) Then

			If utcNewCase.SelectedTab.Index = CIntFromObj(eTab.Charges) Then
				' The walk starts from the first charge whose statute needs a citation.
				' Charges that need none never reach the Citations tab.
				CurrentCharge = _case.CaseCharges.GetNextCitationCharge(Nothing)
				CitationViewer.PreviousCitation = PreviousCitation
				If CurrentCharge IsNot Nothing Then
					' We have a citation to enter - show it.
					DisplayCitation(CurrentCharge)
					utcNewCase.SelectedTab = utcNewCase.Tabs(CIntFromObj(eTab.Citations))
				Else
					' Look for another tab, there are no citations that need to be entered.
					Dim NextTab As UltraTab = Nothing
					For i As Integer = utcNewCase.SelectedTab.Index + 1 To utcNewCase.Tabs.Count - 1
						NextTab = utcNewCase.Tabs(i)
						If NextTab.Visible Then
							' The Citations tab is skipped when there is no charge to enter a
							' citation for.
							If NextTab.Index = CIntFromObj(eTab.Citations) And CurrentCharge Is Nothing Then
								' Do nothing.
							Else
								Exit For
							End If
						End If
					Next
					If Not NextTab Is Nothing Then
						utcNewCase.SelectedTab = NextTab
					End If
				End If
			ElseIf utcNewCase.SelectedTab.Index = CIntFromObj(eTab.Citations) Then
				' Precheck Citation page for a valid CITATION.
				If (CitationViewer Is Nothing OrElse CitationViewer.CurrentCitation Is Nothing OrElse Not ValidateTab(utcNewCase.SelectedTab, CitationViewer.CurrentCitation)) Then
					'Validate every charge if AllowMultipleChargesPerCitation is set to true and the charge we are validating is the last count of the first citation
					If Globals.Settings.AllowMultipleChargesPerCitation AndAlso (CurrentCharge IsNot Nothing) AndAlso CurrentCharge.ProsecutorSequenceNumber = 1 Then
						' With multiple charges per citation, the first count's citation is
						' shared. Every citation-required charge not yet linked (CitationID <=
						' 0) gets it; charges already linked keep their own.
						For Each oCharge In _case.CaseCharges
							If oCharge.InitialStatute IsNot Nothing Then
								If oCharge.InitialStatute.CitationRequired AndAlso oCharge.CitationID <= 0 AndAlso CitationViewer.CurrentCitation IsNot Nothing Then
									oCharge.CitationID = CitationViewer.CurrentCitation.CitationID
									oCharge.SetCitation(CitationViewer.CurrentCitation)
								End If
							End If
						Next
					End If
					Dim NextCharge As cCaseCharge = _case.CaseCharges.GetNextCitationCharge(CurrentCharge)
					If NextCharge IsNot Nothing Then
						' We have another citation to enter - show it.
						DisplayCitation(NextCharge)
					Else
						If utcNewCase.Tabs(CIntFromObj(eTab.Events)).Visible Then
							' Events Page
							utcNewCase.SelectedTab = utcNewCase.Tabs(CIntFromObj(eTab.Events))
						Else

							' No citations to enter, keep looking for  
							' more info to display.
							Dim NextTab As UltraTab = Nothing
							For i As Integer = utcNewCase.SelectedTab.Index + 1 To utcNewCase.Tabs.Count - 1
								NextTab = utcNewCase.Tabs(i)
								If NextTab.Visible Then
									If NextTab.Index = CIntFromObj(eTab.Citations) And CurrentCharge Is Nothing Then
										' Do nothing.

									Else
										CitationViewer.PreviousCitation = PreviousCitation

										Exit For
									End If
								End If
							Next
							If Not NextTab Is Nothing Then
								utcNewCase.SelectedTab = NextTab
							End If
						End If
					End If
					' Saves the citation of the charge being left. CurrentCharge still points
					' at it until the reassignment below.
					If CurrentCharge IsNot Nothing AndAlso CurrentCharge.Citation IsNot Nothing Then
						CurrentCharge.Citation.Save()
					End If
					' NextCharge may be Nothing. That later makes the tab search skip the
					' Citations tab.
					CurrentCharge = NextCharge
				End If
			Else
				If CurrentCharge IsNot Nothing AndAlso CurrentCharge.Citation IsNot Nothing Then
					CurrentCharge.Citation.Save()
				End If

				' No citations to enter, keep looking for  
				' more info to display.
				Dim NextTab As UltraTab = Nothing
				For i As Integer = utcNewCase.SelectedTab.Index + 1 To utcNewCase.Tabs.Count - 1
					NextTab = utcNewCase.Tabs(i)
					If NextTab.Visible Then
						If NextTab.Index = CIntFromObj(eTab.Citations) And CurrentCharge Is Nothing Then
							' Do nothing.

						Else
							CitationViewer.PreviousCitation = PreviousCitation

							Exit For
						End If
					End If
				Next
				If Not NextTab Is Nothing Then
					utcNewCase.SelectedTab = NextTab
				End If


			End If
		End If

	End Sub

	''' <summary>
	''' Executes when the user 'navigates' back to a ' previous' page of info
	''' related to this new case that has been created already.
	''' </summary>
	Private Sub PreviousPage()


		If utcNewCase.SelectedTab Is Nothing OrElse utcNewCase.SelectedTab.Index = 0 Then

		ElseIf utcNewCase.SelectedTab.Index = CIntFromObj(eTab.Events) Then
			' Going back from Events re-enters the citation sequence at its last charge, or
			' skips the Citations tab when no charge needs one.
			CurrentCharge = _case.CaseCharges.GetPreviousCitationCharge(Nothing)
			If CurrentCharge IsNot Nothing Then
				' We have a citation to enter - show it.
				DisplayCitation(CurrentCharge)
				utcNewCase.SelectedTab = utcNewCase.Tabs(CIntFromObj(eTab.Citations))
			Else
				' Look for another tab, there are no citations that need to be entered.
				Dim NextTab As UltraTab = Nothing
				For i As Integer = utcNewCase.SelectedTab.Index - 1 To 0 Step -1
					NextTab = utcNewCase.Tabs(i)
					If NextTab.Visible Then
						If NextTab.Index = CIntFromObj(eTab.Citations) And CurrentCharge Is Nothing Then
							' Do nothing.
						Else
							Exit For
						End If
					End If
				Next
				If Not NextTab Is Nothing Then
					utcNewCase.SelectedTab = NextTab
				End If
			End If
		ElseIf utcNewCase.SelectedTab.Index = CIntFromObj(eTab.Citations) Then
			' Steps back one citation at a time. Before the first one, control returns to the
			' Charges tab.
			Dim PreviousCharge As cCaseCharge = _case.CaseCharges.GetPreviousCitationCharge(CurrentCharge)
			If PreviousCharge IsNot Nothing Then
				' We have a citation to enter - show it.
				DisplayCitation(PreviousCharge)
			Else
				utcNewCase.SelectedTab = utcNewCase.Tabs(CIntFromObj(eTab.Charges))
			End If
			' The citation being left is saved before CurrentCharge moves back.
			If CurrentCharge IsNot Nothing AndAlso CurrentCharge.Citation IsNot Nothing Then
				CurrentCharge.Citation.Save()
			End If
			CurrentCharge = PreviousCharge
		Else
			If CurrentCharge IsNot Nothing AndAlso CurrentCharge.Citation IsNot Nothing Then
				CurrentCharge.Citation.Save()
			End If
			Dim PreviousTab As UltraTab = Nothing
			For i As Integer = utcNewCase.SelectedTab.Index - 1 To 0 Step -1
				PreviousTab = utcNewCase.Tabs(i)
				If PreviousTab.Visible Then
					If PreviousTab.Index = CIntFromObj(eTab.Citations) And CurrentCharge Is Nothing Then
						' Do nothing.
					Else
						Exit For
					End If
				End If
			Next
			If Not PreviousTab Is Nothing Then
				utcNewCase.SelectedTab = PreviousTab
			End If
		End If

	End Sub

	Private Sub DisplayCitation(ByVal pcCharge As cCaseCharge)
		CitationViewer.ParentCase = _case
		CitationViewer.CaseCharge = pcCharge
		CitationViewer.CurrentCitation = pcCharge.Citation
		CitationViewer.PreviousCitation = PreviousCitation
		' Needs CurrentPhaseStatute on the charge. A sample title is "Enter Citation For
		' Charge Count 2 ABC: (123) Short text".
		ugbCitation.Text = "Enter Citation For Charge Count " & pcCharge.ChargeCount.ToString() & " " & pcCharge.CurrentPhaseStatute.UserDefinedCode & ": (" & pcCharge.CurrentPhaseStatute.StatuteNumber & ") " & pcCharge.CurrentPhaseStatute.StatuteShortDescription
		ugbCitation.Refresh()
		CitationViewer.CitationControl.Focus()
	End Sub

	Private Sub AddCaseChargeRow(Optional ByVal pcCaseCharge As cCaseCharge = Nothing)

		' Only add a new row if the most recently created
		' row contains something in it.
		Dim currentRow As Row = fgCaseCharges.Rows(fgCaseCharges.Rows.Count - 1)

		If Not currentRow Is Nothing Then
			' AndAlso binds tighter than OrElse. A row is added when column 1 of the last row
			' has text, or whenever a charge is passed in.
			If Not currentRow(1) Is Nothing AndAlso currentRow(1).ToString() <> String.Empty OrElse pcCaseCharge IsNot Nothing Then
				Dim nextRow As Row = fgCaseCharges.Rows.Add
				' The row number excludes the fixed row. With one fixed row and one new row,
				' Rows.Count is 2, so the label is "1.".
				nextRow(0) = (fgCaseCharges.Rows.Count - 1).ToString() & "."
				fgCaseCharges.SetCellStyle(nextRow.Index, 3, "InitialChargeStatus")
				fgCaseCharges.SetCellStyle(nextRow.Index, 7, "ArrestingAgencyID")
				fgCaseCharges.SetCellStyle(nextRow.Index, 8, "ArrestingAgencyCaseNumber")
				nextRow.UserData = pcCaseCharge
				If pcCaseCharge IsNot Nothing Then
					UpdateCaseChargeRow(nextRow)
				End If
			End If
		End If

		' Setting Row to -1 and back makes the grid treat the same row as a new selection.
		Dim currentRowIndex As Integer = fgCaseCharges.Row
		fgCaseCharges.Row = -1
		fgCaseCharges.Row = currentRowIndex

	End Sub

	''' <summary>
	''' Add an additional event to the case events grid control.
	''' </summary>
	''' <remarks>
	''' Don't add a row if the 'previously' added row is still waiting for
	''' details to be filled out.
	''' </remarks>
	Private Sub AddCaseEventRow()

		Dim currentRow As Row = fgCaseEvents.Rows(fgCaseEvents.Rows.Count - 1)

		If Not currentRow Is Nothing Then
			If Not currentRow(miEventTypeCode) Is Nothing AndAlso currentRow(miEventTypeCode).ToString() <> String.Empty Then
				Dim nextRow As Row = fgCaseEvents.Rows.Add
				nextRow(miEventIndicator) = (fgCaseEvents.Rows.Count - 1).ToString() & "."
			End If
		End If

	End Sub

	''' <summary>
	''' Add an additional party to the case parties grid control.
	''' </summary>
	Private Sub AddCasePartyRow(ByRef pfg As C1FlexGrid)
		' Adds a row only when the last row's name cell has text. Right after the grid is cut
		' back to one row, this reads that single row.
		If pfg.Rows(pfg.Rows.Count - 1)(miPartyName) Is Nothing OrElse _
		   pfg.Rows(pfg.Rows.Count - 1)(miPartyName).ToString() = String.Empty Then
		Else
			Dim currentRow As Row = pfg.Rows.Add
			pfg.SetCellStyle(currentRow.Index, miPartyType, "CasePartyType")

		End If
	End Sub

	''' <summary>
	''' Executes when the user initiates the 'new case' event for this screen.
	''' </summary>
	Private Sub CreateNewCase()
		Dim sSeqNum As String

		_case.CaseOpenDate = pdbCaseOpenDate.Value

		' When no prompt happens, this existing sequence number passes through unchanged to
		' CreateNewCase below.
		sSeqNum = _case.CaseSequenceNumber.ToString()

		' Compares against January 1 of the database server's current year, not the
		' workstation clock. Any file date before that counts as a prior-year case and needs
		' confirmation.
		If _case.CaseOpenDate < CDate("1/1/" + (DataLayer.DataBase.GetCurrentDateTime.Year).ToString()) Then
			If MessageBox.Show("You entered a case file date for a prior year." & vbCrLf & "Is this correct?", "Prior Year Case", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
				' The user is asked for a sequence number only when the case has none yet. A
				' co-defendant case already carries the base case's number and is never
				' prompted.
				If _case.CaseSequenceNumber <= 0 Then
					sSeqNum = InputBox("Please enter sequence number for new case:", "Enter Sequence Number")
					'Check if valid number
					If sSeqNum = String.Empty OrElse Not IsNumeric(sSeqNum) OrElse CIntFromObj(sSeqNum) <= 0 Then
						MessageBox.Show("Case number sequence invalid.  Cannot continue with new case creation.", "Cannot Continue", MessageBoxButtons.OK, MessageBoxIcon.Error)
						Exit Sub
					End If
				End If
			Else
				MessageBox.Show("Please enter a file date for the current year.", "Change File Date", MessageBoxButtons.OK, MessageBoxIcon.Information)
				Exit Sub
			End If
		End If
		' Co-defendant cases keep the open year and sequence copied from the base case, so a
		' file date in another year does not renumber them.
		If _case.BaseCaseIDForCodefendant = 0 Then
			_case.CaseOpenYear = _case.CaseOpenDate.Year
			_case.CaseSequenceNumber = CInt(sSeqNum)
		End If

		' Numbering is deferred only when the court type allows cancelling and no sequence
		' number exists yet. In that case the Cancel button stays visible.
		DelayAssigningCaseNumber = _case.CourtType IsNot Nothing AndAlso _case.CourtType.AllowCancelNewCase AndAlso _case.CaseSequenceNumber = 0

		_case.CreateNewCase(_case.CaseOpenDate, False, CInt(sSeqNum), _PendingCase, DelayAssigningCaseNumber)

		If _PendingCase Then
			' A pending case is marked "PEND" after CreateNewCase and before the save.
			_case.CaseStatus = "PEND"
		End If

		If Not DelayAssigningCaseNumber Then
			btnCancel.Visible = False
		End If
		' The court type is locked once the case exists, since numbering depends on it.
		pittCourtType.Enabled = False

		' Save the whole case so we get an ID.
		_case.Save()
		' Now we need to reload the case.
		_case = Globals.OpenGlobalCase(_case)

		' Save any kids as best we can from this case.
		For Each oChildList As SharedRemoting.IPTGBaseClassCollection In _case.ChildCollections()
			For Each oChild As SharedRemoting.FENRIZABaseClassItem In oChildList
				If oChild.ParentCollection IsNot Nothing Then
					If oChild.ParentCollection.ParentItem IsNot Nothing Then
						' The foreign key name is the parent's table name plus "ID" with its
						' first three characters dropped. For example, a table name "xyzCase"
						' gives "CaseID". The value set is the reloaded case's new ID, so
						' children saved before the reload get linked to it.
						oChild.FieldByName((oChild.ParentCollection.ParentItem.GetTableName & "ID").Substring(3)) = oChildList.ParentItem.ID
					End If
				End If
			Next
			' Each child collection is saved after all of its items carry the parent ID.
			oChildList.Save()
		Next

		EnableJudge()

		DisplayCaseEvents()


		_CreatedCase = True

	End Sub

	''' <summary>
	''' Create a new case and allow the user to start entering information about it. 
	''' </summary>
	Private Sub StartNewCase()

		Dim iJudgeID As Integer
		Dim iCourtTypeID As Integer

		lblAddPreviousDEF.Visible = False

		' Stays True only while the form is being reset for a new case.
		_bCreatingNewCase = True

		_CreatedCase = False

		' An unsaved case (ID <= 0) is disposed directly. A saved one is released through
		' Globals.
		If Not _case Is Nothing Then
			If _case.ID <= 0 Then
				_case.Dispose()
			Else
				Globals.CloseGlobalCase(_case, False)
			End If
		End If

		_case = New cCase(Nothing, Nothing)
		SetupTranslation()

		' Set the 'open year' to the current year.
		_case.CaseOpenYear = DataLayer.DataBase.GetCurrentDateTime.Year
		AddHandler _case.JudgeAssignedReason_Changed, AddressOf JudgeAssignedReason_Changed

		' Determine whether this case is part of a multiple defendant citation set up.
		iJudgeID = 0
		iCourtTypeID = 0

		If CodefendentBaseCaseID > 0 Then
			Dim oCaseFromCodefendant As cCase = Nothing
			Try
				oCaseFromCodefendant = Globals.OpenGlobalCase(CodefendentBaseCaseID)

				If oCaseFromCodefendant IsNot Nothing Then
					_case.BaseCaseIDForCodefendant = CodefendentBaseCaseID

					' set the court type to be what we want.
					iJudgeID = oCaseFromCodefendant.JudgeID
					iCourtTypeID = oCaseFromCodefendant.CourtTypeID

					' Populate the current case with useful information from the
					' original case.
					_case.CourtTypeID = oCaseFromCodefendant.CourtTypeID
					_case.JudgeID = oCaseFromCodefendant.JudgeID
					_case.AgencyID = oCaseFromCodefendant.AgencyID
					_case.JurisdictionID = oCaseFromCodefendant.JurisdictionID
					_case.JudgeAssignReason = "Co-Defendant Case"

					_case.JudgeAssignReason = _case.JudgeAssignReason.Replace("Co-Defendant", lblReplaceCodefendantWithThisText.Text)

					_case.CaseOpenYear = oCaseFromCodefendant.CaseOpenYear
					' The co-defendant case reuses the base case's number rather than taking a
					' new one.
					_case.CaseSequenceNumber = oCaseFromCodefendant.CaseSequenceNumber
					Dim sNextDefendantLetter As String = "A"
					If _case.CourtType IsNot Nothing Then
						sNextDefendantLetter = _case.CourtType.FirstDefendantIdentifier
					End If

					' Co-defendants share year and sequence and differ only by this letter. It
					' is the next free one starting at the court type's first identifier, or
					' "A" when there is no court type.
					_case.DefendantIdentifier = oCaseFromCodefendant.GetNextAvailableCaseNumberLetter(sNextDefendantLetter)
					_case.CaseNumber = _case.CourtType.AssignCaseNumber(_case, False)
					_case.UniformCaseNumber = _case.CourtType.AssignCaseNumber(_case, True)

					ShowCaseNumberInTitlebar()
				End If
			Catch ex As Exception
				Throw
			Finally
				' The base case is always closed, including when opening or copying throws.
				If oCaseFromCodefendant IsNot Nothing Then
					Globals.CloseGlobalCase(oCaseFromCodefendant, False)
				End If
			End Try
		Else
			pnlCriminal.Visible = False
			pnlCivil.Visible = False
		End If

		txtClaimAmount.Text = ""
		txtNumberDefendants.Text = ""
		txtNumberSummons.Text = ""
		txtNumberPages.Text = ""
		txtBookingNumber.Text = String.Empty

		fgParties.Rows.Count = 1
		AddCasePartyRow(fgParties)

		fgCaseCharges.Rows.Count = 1
		AddCaseChargeRow()

		fgCaseEvents.Rows.Count = 1
		AddCaseEventRow()

		SetupTranslation()

		pittJurisdiction.Enabled = True

		ugbCitation.Controls.Clear()
		If _ucCitationViewer IsNot Nothing Then
			' The last citation entered is kept so the next case can browse it as the previous
			' citation.
			PreviousCitation = _ucCitationViewer.CurrentCitation
			_ucCitationViewer.DisposeControl()
		End If
		_ucCitationViewer = Nothing


		If _Citation IsNot Nothing Then
			_Citation.Dispose()
			_Citation = Nothing
		End If

		Dim ucCDGC As ucCaseDocketGridControl = CType(ugbCaseDockets.Controls("ucCaseDocketGridControl"), ucCaseDocketGridControl)

		' A control with this name must already be in the group box. The grid is rebuilt so it
		' binds to the new case.
		ucCDGC.Dispose()
		ucCDGC = New ucCaseDocketGridControl(_case)
		ucCDGC.Name = "ucCaseDocketGridControl"
		ucCDGC.Dock = DockStyle.Fill
		ugbCaseDockets.Controls.Add(ucCDGC)
		ucCDGC.BringToFront()

		If ugbCaseFees.Controls.Count > 0 Then
			Dim ucCFGC As ucCaseFeesGrid = TryCast(ugbCaseFees.Controls("ucCaseFeesGrid"), ucCaseFeesGrid)
			If ucCFGC IsNot Nothing Then
				ucCFGC.Dispose()
			End If
		End If
		' Court type and judge are reapplied after the resets. For a case that is not a
		' co-defendant both are 0.
		_case.CourtTypeID = iCourtTypeID
		_case.JudgeID = iJudgeID
		'enabling/disabling controls
		pittCourtType.Enabled = True

		utcNewCase.SelectedTab = utcNewCase.Tabs("caseinfo")
		Me.Text = "New Case"
		Me.ExtraCaption = String.Empty
		_bCreatingNewCase = False
	End Sub

#End Region

	Public Function CheckForCaseEvent() As Boolean
		Dim mbValidated As Boolean = True
		' Any charge whose current statute has CaseEventRequired above 1 makes at least one
		' case event mandatory. Otherwise the form-level CaseEventRequirement decides, and
		' values of 0 or 1 require nothing.
		If _case.CaseCharges.Where(Function(x) x.CurrentPhaseStatute IsNot Nothing AndAlso x.CurrentPhaseStatute.CaseEventRequired > 1).ToList.Count > 0 Then
			If (_case.CaseEvents.Count = 0) Then
				' Make sure that the user has entered a CASE EVENT on this screen.
				mbValidated = False
			End If
		ElseIf CaseEventRequirement > 1 Then
			If (_case.CaseEvents.Count = 0) Then
				' Make sure that the user has entered a CASE EVENT on this screen.
				mbValidated = False
			End If


		End If
		' False only when an event is required and none was entered.
		Return mbValidated
	End Function

#End Region

End Class
