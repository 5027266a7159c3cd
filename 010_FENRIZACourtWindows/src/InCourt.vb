' Provides shared in-court actions: scheduling the next events on a case, marking earlier events
' as continued, and printing continuance, failure-to-appear, plea and notice documents.
' SelectAndAddNextEvent gets events from the caller or from a next-event dialog and schedules them
' on the case. In a municipal system it also links the current event to the new case event and may
' continue other cases that share a party, using AskToContinueOtherCases. EventContinued schedules
' an event and then prints the report found for a continuance special-use code. The first
' FailureToAppear overload records a process action and then calls the second overload to print
' the document.
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports FENRIZALib.Conversion

''' <summary>
''' With a private constructor and a NotInheritable class, nothing can create an instance, so every
''' member is used through the class name.
''' </summary>
Public NotInheritable Class InCourt

	Private Sub New()
	End Sub

#Region "Events"
	''' <summary>
	''' Forwards the cancel event of the dialog opened in SelectAndAddNextEvent, passing the sender
	''' and arguments through unchanged.
	''' </summary>
	Public Shared Event OnCalendarFormCanceled As EventHandler

	Private Shared Sub fEvent_FormCanceled(ByVal o As Object, ByVal e As System.EventArgs)
		RaiseEvent OnCalendarFormCanceled(o, e)
	End Sub
#End Region
	''' <summary>
	''' Read only in the municipal branch of SelectAndAddNextEvent; when it is True, the user is
	''' asked about other cases that share a party.
	''' </summary>
	Public Shared Property PromptForOtherCases As Boolean
	''' <summary>
	''' Guards against re-entry. It is set on entry to SelectAndAddNextEvent and cleared in its
	''' Finally block, so a nested call while it is True returns at once without touching the lists.
	''' </summary>
	Public Shared Property AddingEvent As Boolean

	''' <summary>
	''' When selectedEvents is empty, a dialog chooses the events; otherwise the given list is the
	''' work list. continuedCases is replaced only when the caller passes a non-Nothing list.
	''' </summary>
	Public Shared Sub SelectAndAddNextEvent(ByVal pcase As cCase, ByVal judge As cPartyJudge, ByVal currentEvent As cEvent, ByRef selectedEvents As List(Of cEvent), ByRef continuedCases As List(Of cCase))
		Dim lNextEvent As cEvent
		Dim lCaseEvent As cCaseEvent = Nothing
		Dim lCaseEventID As Integer = 0
		Dim lEventsToAdd As List(Of cEvent) = Nothing

		If Not AddingEvent Then
			AddingEvent = True
			Try

			If selectedEvents.Count = 0 Then
				Dim lOffID As Integer = 0

				' The officer filter uses the first case party whose primary party type is "off",
				' ignoring case; lOffID stays 0 if the setting is off or no officer is found.
				If CourtGlobal.Globals.Settings.EnableOfficerFilteringInSelectEvent Then
					Dim lOfficer = pcase.CaseParties.Where(Function(x) String.Compare(x.Party.PrimaryPartyType, "off", True) = 0).FirstOrDefault
					If Not lOfficer Is Nothing Then
						lOffID = lOfficer.PartyID
					End If
				End If

				Using lEvent As New frmNextEvent2(judge, Nothing, 0, lOffID, CourtGlobal.Globals.Settings.EnableOfficerFilteringInSelectEvent)
					AddHandler lEvent.OnFormCanceled, AddressOf fEvent_FormCanceled
					lEvent.CaseToScheduleEventFor = pcase

					' On cancel, lEventsToAdd stays Nothing, so nothing is scheduled or saved.
					If lEvent.ShowDialog() = DialogResult.OK Then
						lEventsToAdd = lEvent.SelectedEvents.ToList()
					End If
				End Using
			Else
				' This is the same list object, so the Contains check in the loop below always
				' finds the event and adds nothing.
				lEventsToAdd = selectedEvents
			End If

			If Not lEventsToAdd Is Nothing Then
				' An event already on the case is reused; otherwise it is scheduled. lCaseEventID
				' ends up as the ID for the last event: for events A (existing, ID 10) and B (new,
				' ID 11), it is 11. If scheduling returns Nothing, the earlier ID is kept.
				For i = 0 To lEventsToAdd.Count - 1
					lNextEvent = lEventsToAdd(i)
					lCaseEvent = pcase.CaseEvents.GetByEventID(lNextEvent.EventID)

					If Not selectedEvents.Contains(lNextEvent) Then
						selectedEvents.Add(lNextEvent)
					End If

					If lCaseEvent Is Nothing Then
						lCaseEvent = pcase.ScheduleCaseEvent(lNextEvent)
						If Not lCaseEvent Is Nothing Then
							lCaseEventID = lCaseEvent.CaseEventID
						End If
					Else
						lCaseEventID = lCaseEvent.CaseEventID
					End If
				Next
				pcase.Save()

				' The current event must already exist on the case, because its case event is
				' looked up twice and linked to lCaseEventID.
				If CourtGlobal.Globals.Settings.MuniSystem Then
					' Set the PONE ReSet date and status
					pcase.CaseEvents.GetByEventID(currentEvent.EventID).ContinuedToCaseEventID = lCaseEventID
					pcase.CaseEvents.GetByEventID(currentEvent.EventID).Save()

					If PromptForOtherCases Then
						Dim lCases As List(Of cCase) = Nothing

						Try

							lCases = AskToContinueOtherCases(pcase)

							For Each lCase As cCase In lCases
								Dim lCurrentDateTime As DateTime = CourtGlobal.Database.GetCurrentDateTime()
								' Only the first event with a positive EventID is carried to the
								' other cases; a case is skipped when there is none.
								Dim lEvent As cEvent = lEventsToAdd.FirstOrDefault(Function(x) x.EventID > 0)

								If Not lEvent Is Nothing AndAlso lEvent.EventID > 0 Then
									' A case event is created only when the other case lacks this
									' event, which prevents duplicates.
									If Not lCase.CaseEvents.Any(Function(x) x.EventID = lEvent.EventID) Then
										If Not selectedEvents.Contains(lEvent) Then selectedEvents.Add(lEvent)

										lCaseEvent = lCase.CaseEvents.CreateNew
										lCaseEvent.EventID = lEvent.EventID
										lCaseEvent.CaseID = lCase.CaseID
										lCaseEvent.Save()
									End If

									Dim lCE As cCaseEvent = Nothing
									For c As Integer = 0 To lCase.CaseEvents.Count - 1
										lCE = lCase.CaseEvents.Items(c)


										' A case event from today onward that starts before the
										' new event and has no result is marked CONTINUED. For
										' example, with today on 1 Mar and the new event on 10
										' Mar, a 5 Mar event is continued but a 12 Mar event is
										' not. Continue For skips the second check below.
										If lCE.CaseStartDateTime >= lCurrentDateTime.Date Then
											If lCE.CaseStartDateTime.Date < CDate(lEvent.StartDate) AndAlso String.IsNullOrEmpty(lCE.CourtResult) Then
												lCE.CourtResult = "CONTINUED"
												lCE.CourtResultDate = lCurrentDateTime
												lCE.ContinuedToCaseEventID = lCaseEventID
												If Not lCE.ParentEvent Is Nothing Then
													selectedEvents.Add(lCE.ParentEvent)
												End If
												lCE.Save()
												Continue For
											End If
										End If

										' Events matching the current event that have an empty
										' result are continued whatever their date; both paths
										' link to the primary case's lCaseEventID.
										If lCE.EventID = currentEvent.EventID AndAlso lCE.CourtResult.Length = 0 Then
											lCE.CourtResult = "CONTINUED"
											lCE.CourtResultDate = lCurrentDateTime
											lCE.ContinuedToCaseEventID = lCaseEventID
										End If


										lCE.Save()
									Next


									lCase.Save()
								End If
							Next

							If Not continuedCases Is Nothing Then
								continuedCases = lCases
							End If

						Catch in_ex As Exception
							' The exception is rethrown, but the Finally block still closes every
							' returned case through CloseGlobalCase.
							Throw
						Finally
							If Not lCases Is Nothing Then
								For Each lcase As cCase In lCases
									If Not lcase Is Nothing Then
										CourtGlobal.Globals.CloseGlobalCase(lcase, False)
									End If
								Next
							End If
						End Try
					End If
				End If

				' The events are reloaded and the case saved again after the other cases have been
				' processed.
				pcase.CaseEvents.Refresh()
				pcase.Save()
			End If
			Finally
				AddingEvent = False
			End Try
		End If
	End Sub

	''' <summary>
	''' Shows frmContinue only when at least one related case is not a warrant case type. It returns
	''' an empty list, never Nothing, when there is no such case or the dialog is cancelled.
	''' </summary>
	Public Shared Function AskToContinueOtherCases(ByVal pcCase As cCase) As List(Of cCase)
		Dim lCases As New List(Of cCase)
		Dim lPartiesCases As List(Of cCase) = cCases.GetCasesWithSamePartyToCase(pcCase.CaseID)
		If lPartiesCases.Any(Function(x) Not x.IsAWarrantCaseType()) Then
			Using lRelatedCases As New frmContinue(pcCase, lPartiesCases)
			If lRelatedCases.ShowDialog = DialogResult.OK Then
				For Each lCase As cCase In lRelatedCases.Result()
					lCases.Add(lCase)
				Next
			End If
			End Using
		End If
		Return lCases
	End Function

	''' <summary>
	''' When multiEvent is given, it replaces the dialog. previousEvent is ByRef and is set to the
	''' new event before printing when showDialogForm is False.
	''' </summary>
	Public Shared Sub EventContinued(ByVal pcCase As cCase, ByVal judge As cPartyJudge, ByRef previousEvent As cEvent, ByVal courtResult As String, Optional ByVal showDialogForm As Boolean = True, Optional ByVal multiEvent As cEvent = Nothing)
		Dim lNextEvent As cEvent

		Dim lSelectEventFrm As frmNextEvent2
		If Not previousEvent Is Nothing Then
			lSelectEventFrm = New frmNextEvent2(previousEvent)
		Else
			lSelectEventFrm = New frmNextEvent2(judge, Nothing, 0, 0, False)
		End If
		Dim lNewCaseEvent As cCaseEvent = Nothing

		lNextEvent = Nothing

		If multiEvent Is Nothing Then
			Using lSelectEventFrm
				lSelectEventFrm.CaseToScheduleEventFor = pcCase
				If lSelectEventFrm.ShowDialog = DialogResult.OK Then
					' With several selected events, lNextEvent and lNewCaseEvent end up holding
					' the last one.
					For i = 0 To lSelectEventFrm.SelectedEvents.Count - 1
						lNextEvent = lSelectEventFrm.SelectedEvents.Items(i)
						lNewCaseEvent = pcCase.ScheduleCaseEvent(lNextEvent)
					Next

					pcCase.CaseEvents.Refresh()
					pcCase.Save()
				End If
			End Using
		Else
			' The form was created above, so it is disposed here without being shown.
			lSelectEventFrm.Dispose()
			lNextEvent = multiEvent
			lNewCaseEvent = pcCase.ScheduleCaseEvent(lNextEvent)

			pcCase.CaseEvents.Refresh()
			pcCase.Save()
		End If
		Dim lUseCode As Int16
		' If the dialog is cancelled or scheduling fails, no report is printed and the case is not
		' refreshed.
		If Not lNextEvent Is Nothing AndAlso Not lNewCaseEvent Is Nothing Then
			' The result "CONTINUED NTA" looks up CONTINUANCENTA; any other result, or a lookup
			' that yields 0, uses CONTINUANCE.
			If courtResult = "CONTINUED NTA" Then
				lUseCode = CInt16FromObj(CourtGlobal.Globals.Lookups.GetCodeFromDescription("CONTINUANCENTA", "QuerySpecialUseCodes"))
			Else
				lUseCode = CInt16FromObj(CourtGlobal.Globals.Lookups.GetCodeFromDescription("CONTINUANCE", "QuerySpecialUseCodes"))

			End If
			If lUseCode = 0 Then
				lUseCode = CInt16FromObj(CourtGlobal.Globals.Lookups.GetCodeFromDescription("CONTINUANCE", "QuerySpecialUseCodes"))
			End If

			' Fixed. Null reference exception in Event continued
				Dim lQuery As cQuery = CourtGlobal.Globals.Queries.GetByCourtTypeSpecialUseCode(pcCase.CourtTypeID, lUseCode)
				' A document is printed only when a query exists and its QueryType is "report",
				' ignoring case.
				If Not lQuery Is Nothing AndAlso lQuery.QueryType.ToLower = "report" Then
					Dim lDefCaseParty As cCaseParty = pcCase.CaseParties.GetByPartyIDCasePartyType(pcCase.FirstDefendantID, "DEF")
					Dim lDefAttyCaseParty As cCaseParty = pcCase.CaseParties.GetByPartyIDCasePartyType(pcCase.DefendantAttorneyID, "ATT")
					Dim lParty As New cParty(CourtGlobal.Database, CourtGlobal.Globals)
					lParty.Load(CourtGlobal.CurrentUser.PartyID)

					Dim lReport As IReport = bReport.CreateReport(lQuery)
					With lReport
						.AddBaseItem(pcCase.ToBaseItem, False)
						.AddBaseItem(lDefCaseParty.ToBaseItem, False)
						.AddBaseItem(lParty.ToBaseItem, True)
						.AddBaseItem(lNewCaseEvent.ToBaseItem, False)
						' The attorney item is added only when the case has an ATT party, under
						' the key "DEFATTCasePartyID".
						If Not lDefAttyCaseParty Is Nothing Then
							.AddBaseItem(lDefAttyCaseParty.ToBaseItem, "DEFATTCasePartyID", False, True)
						End If
					End With
					' Added ShowDialog parameter to control whether paging dialog will be shown or not.
					If showDialogForm = False Then previousEvent = lNextEvent
					Printing.Print(lReport, pcCase, previousEvent, showDialogForm, Nothing, False)
					lDefCaseParty = Nothing
					lDefAttyCaseParty = Nothing
					lQuery = Nothing
					lNewCaseEvent = Nothing
				End If

				pcCase.Refresh()
				pcCase.CaseEvents.Refresh()


			End If

	End Sub

	Public Shared Sub Sentence(ByVal pcCaseEvent As cCaseEvent)
	End Sub

	''' <summary>
	''' The process action is saved when its ID is still 0, so that every case charge can be linked
	''' to a real ID before the document is printed through the other overload. Errors are shown,
	''' not thrown.
	''' </summary>
	Public Shared Sub FailureToAppear(pcProcessActionType As cProcessActionType, ByVal pcCaseEvent As cCaseEvent)
		Try
			Dim lStrComment As String = String.Empty

			lStrComment = "FAILURE TO APPEAR FOR " & pcCaseEvent.EventTypeDescription

			Dim lCaseProcessAction As cCaseProcessAction = pcCaseEvent.ParentCase.CaseProcessActions.AddProcessAction(pcProcessActionType, pcCaseEvent, lStrComment)
			lCaseProcessAction.CaseEventID = pcCaseEvent.ID

			If lCaseProcessAction.CaseProcessActionID = 0 Then
				lCaseProcessAction.Save()
			End If
			For Each lItem As cCaseCharge In pcCaseEvent.ParentCase.CaseCharges
				lItem.CaseProcessActionID = lCaseProcessAction.CaseProcessActionID
				lItem.Save()
			Next

			FailureToAppear(lCaseProcessAction, pcCaseEvent)
		Catch ex As Exception
			CourtGlobal.ShowError(ex, "")
		End Try
	End Sub
	''' <summary>
	''' The document uses the query keyed by the process action type code, the matching auto docket,
	''' the current user as clerk, and the judge from PartyJudgeID.
	''' </summary>
	Public Shared Sub FailureToAppear(pCPA As cCaseProcessAction, ByVal pcCaseEvent As cCaseEvent)
		Try
			Dim lCourtTypeCode As String = pcCaseEvent.ParentCase.CourtTypeCode

			Dim lClerk As New cParty(CourtDataLayer.DataBaseShared, CourtDataLayer.GlobalsShared)
			lClerk.Load(CourtDataLayer.DataBaseShared.CurrentUser.PartyID)
			Dim lJDGParty As New cParty(CourtGlobal.Database, CourtGlobal.Globals)
			lJDGParty.Load(pCPA.PartyJudgeID)
			Dim lCaseDocket As cCaseDocket = pcCaseEvent.ParentCase.CaseDockets.FindAutoDocket(pCPA, pCPA.ProcessActionType.ProcessActionTypeCode)
			Dim lReport As IReport = bReport.CreateReport(CourtGlobal.Globals.Queries.GetQueryByKey(pCPA.ProcessActionType.ProcessActionTypeCode), lCaseDocket, Nothing, Nothing)

			' By default, a signature is required unless the court type code is "CF", ignoring
			' case. The court-type setting overrides this, and any exception in that lookup keeps
			' the default.
			Dim lDocumentRequiresClerkSignature As Boolean = (String.Compare(lCourtTypeCode, "CF", True) <> 0)
			Try
				lDocumentRequiresClerkSignature = CourtGlobal.Globals.CourtTypeProcessActionTypes.GetByCourtTypeIDProcessActionTypeID(pcCaseEvent.ParentCase.CourtTypeID, pCPA.ProcessActionTypeID).RequiredSignature
			Catch ex As Exception

			End Try

			lReport.AddBaseItem(pCPA.ToBaseItem, False)
			lReport.AddBaseItem(lClerk.ToBaseItem, "CLKPartyID", True, True)
			lReport.AddBaseItem(lJDGParty.ToBaseItem, "JDGPartyID", True, lDocumentRequiresClerkSignature)
			Printing.Print(lReport, pcCaseEvent.ParentCase, pcCaseEvent.ParentEvent, True, Nothing, False)
			lReport = Nothing
			lClerk = Nothing
			lJDGParty = Nothing
			lCaseDocket = Nothing
		Catch ex As Exception
			CourtGlobal.ShowError(ex, "")
		End Try
	End Sub

	''' <summary>
	''' Sets the event's InCourtPlea, writes a plea docket using the "courtplea" docket code, then
	''' prints the PLEA special-use report linked to that docket.
	''' </summary>
	Public Shared Sub EnterPlea(ByVal pcCase As cCase, ByVal pEvent As cEvent, Optional ByVal plea As String = "")
		Dim lCaseDocket As cCaseDocket = pcCase.CaseDockets.CreateNew
		Dim lNewPlea As cDocketCode = Nothing
		Dim lCaseEvent As cCaseEvent = pcCase.CaseEvents.GetByEventID(pEvent.EventID)
		lCaseEvent.InCourtPlea = plea
		Dim lCourtTypeCode As String = pcCase.CourtTypeCode

		lNewPlea = CourtGlobal.Globals.DocketCodes.GetByDefaultImage("courtplea", lCourtTypeCode)

		With lCaseDocket
			.CreateByUserID = CourtGlobal.Database.CurrentUser.PartyID
			.CreateDate = CourtGlobal.Database.GetCurrentDateTime
			.CaseID = pcCase.CaseID
			.DocketCodeID = lNewPlea.DocketCodeID

			' A "freetype" code builds literal text, so the plea "guilty" gives "PLEA OF (GUILTY)
			' ENTERED"; other codes parse the text and date from the case event.
			If lNewPlea.DocketCode.Trim.ToLower = "freetype" Then
				.DocketText = "PLEA OF (" & plea.ToUpper & ") ENTERED"
				.DocketDate = CourtGlobal.Database.GetCurrentDateTime
			Else
				.DocketText = lNewPlea.Parse(lCaseEvent)
				.DocketDate = CourtGlobal.Database.GetCurrentDateTime
				lNewPlea.ParseDate(pcCase, .DocketDate)
			End If

			.Save()
		End With
		lNewPlea = Nothing

		Dim lUseCode As Int16
		lUseCode = CInt16FromObj(CourtGlobal.Globals.Lookups.GetCodeFromDescription("PLEA", "QuerySpecialUseCodes"))
		Dim lQuery As cQuery = CourtGlobal.Globals.Queries.GetByCourtTypeSpecialUseCode(pcCase.CourtTypeID, lUseCode)
		' fixed query error and report name with No Bond
		Dim lReport As IReport = bReport.CreateReport(lQuery, lCaseDocket, Nothing, Nothing)

		lReport.AddBaseItem(pcCase.ToBaseItem, False)

		lReport.AddBaseItem(pcCase.CaseParties.GetByPartyIDCasePartyType(pcCase.FirstDefendantID, "DEF").ToBaseItem, False)
		' change to use event from interface
		lReport.AddBaseItem(pcCase.CaseEvents.GetByEventID(pEvent.EventID).ToBaseItem, False)

		' The report prints to the printer stored on the query.
		lReport.PrinterName = lQuery.Printer
		Printing.Print(lReport, pcCase, pEvent, True, Nothing, False)
	End Sub

	Public Shared Sub ApplicationForIndigentStatus(ByVal pcCase As cCase)
		' The document contains the case item only; the query is disposed when the Using block
		' ends.
		Using lQuery As cQuery = CourtGlobal.Globals.Queries.GetQueryByKey("ApplicationOfCriminalIndigentStatus")
			Dim partycaseitems As New List(Of FENRIZABaseClassItem)
			partycaseitems.Add(pcCase.ToBaseItem)

			Printing.Print(lQuery, partycaseitems.ToArray, pcCase)
		End Using
	End Sub

	Public Shared Sub PrintJudgementAndSentence(ByVal pcCase As cCase)
	End Sub

	''' <summary>
	''' The defendant case party and the current user, as clerk, are added to the
	''' "FelonyAcknowledgment" report for the event's case.
	''' </summary>
	Public Shared Sub PrintNoticeToAppear(ByVal pcCaseEvent As cCaseEvent)
		Dim lQuery As cQuery = CourtGlobal.Globals.Queries.GetQueryByKey("FelonyAcknowledgment")
		Dim lClerk As New cParty(CourtDataLayer.DataBaseShared, CourtDataLayer.GlobalsShared)

		lClerk.Load(CourtDataLayer.DataBaseShared.CurrentUser.PartyID)
		Dim lDefCaseParty As cCaseParty = pcCaseEvent.ParentCase.CaseParties.GetByPartyIDCasePartyType(pcCaseEvent.ParentCase.FirstDefendantID, "DEF")
		Using lReport As IReport = bReport.CreateReport(lQuery)
			lReport.AddBaseItem(pcCaseEvent.ToBaseItem, False)
			lReport.AddBaseItem(lClerk, "CLKPartyID", True, True)
			lReport.AddBaseItem(lDefCaseParty, "DEFCasePartyID", False, True)
			Printing.Print(lReport, pcCaseEvent.ParentCase, pcCaseEvent.ParentEvent, True, Nothing, False)
		End Using
		lClerk = Nothing
		lDefCaseParty = Nothing
	End Sub
End Class
