Public Class FeesTab
	Implements IICPTab

	''' <summary>This function should test when the tab has modified data
	''' Returns true if date related columns have changed for fees
	''' </summary>
	''' <param name="firstCase">case being tested</param>
	''' <param name="firstEvent">event that was selected for this tab</param>
	''' <remarks>true if data values have changed</remarks>
	Public Function IsModified(firstCase As Business.cCase, firstEvent As Business.cEvent, today As Date) As Boolean Implements IICPTab.IsModified
		' A missing case or hearing reports no changes rather than raising an error, so the
		' tab shows as unmodified.
		If firstCase Is Nothing OrElse firstEvent Is Nothing Then Return False

		For Each m As Business.cCaseFee In firstCase.CaseFees.ToList

			' Only the calendar dates are compared and time of day is dropped. A fee modified
			' at 14:15 for a hearing starting at 09:00 the same day counts. The inner
			' parentheses do not change the result, since every term is joined by OrElse.
			If (m.ModifyDate.Date = firstEvent.StartDateTime.Date OrElse _
					m.CreateDate.Date = firstEvent.StartDateTime.Date OrElse _
					m.ModifyDate.Date = today.Date) _
					OrElse _
					m.CreateDate.Date = today.Date Then

				' One matching fee is enough, so the scan stops at the first hit. An empty fee
				' list falls through to False.
				Return True 'found one
			End If
		Next

		Return False	 'did not find any
	End Function
End Class


Public Class MotionsTab
	Implements IICPTab

	''' <summary>This function should test when the tab has modified data
	''' Returns true if date related columns have changed for motions
	''' </summary>
	''' <param name="firstCase">case being tested</param>
	''' <param name="firstEvent">event that was selected for this tab</param>
	''' <remarks>true if data values have changed</remarks>
	Public Function IsModified(firstCase As Business.cCase, firstEvent As Business.cEvent, today As Date) As Boolean Implements IICPTab.IsModified
		If firstCase Is Nothing OrElse firstEvent Is Nothing Then Return False

		For Each m As Business.cCaseMotion In firstCase.CaseMotions

			' This is the same test as for fees: created or changed on the hearing day or on
			' today.
			If (m.ModifyDate.Date = firstEvent.StartDateTime.Date OrElse _
			   m.CreateDate.Date = firstEvent.StartDateTime.Date OrElse _
				m.ModifyDate.Date = today.Date) _
				OrElse _
				m.CreateDate.Date = today.Date Then

				Return True 'found one
			End If
		Next

		Return False	 'did not find any
	End Function
End Class

Public Class MuniSentencingTab
	Implements IICPTab

	''' <summary>This function should test when the tab has modified data
	''' Returns true if date related columns have changed for sentencing
	''' </summary>
	''' <param name="firstCase">case being tested</param>
	''' <param name="firstEvent">event that was selected for this tab</param>
	''' <remarks>true if data values have changed</remarks>
	Public Function IsModified(firstCase As Business.cCase, firstEvent As Business.cEvent, today As Date) As Boolean Implements IICPTab.IsModified
		If firstCase Is Nothing OrElse firstEvent Is Nothing Then Return False

		For Each m As Business.cCaseCharge In firstCase.CaseCharges

			' These are case dates on the charge, not edit stamps. A sentence dated for the
			' hearing day counts even if it was entered earlier.
			If (m.SentenceEffectiveDate.Date = firstEvent.StartDateTime.Date OrElse _
					m.SentenceImposedDate.Date = firstEvent.StartDateTime.Date OrElse _
					m.CourtDecisionDate.Date = firstEvent.StartDateTime.Date OrElse _
				m.SentenceEffectiveDate.Date = today.Date OrElse _
				m.SentenceImposedDate.Date = today.Date) _
				OrElse _
				m.CourtDecisionDate.Date = today.Date Then

				Return True 'found one
			End If
		Next

		Return False	 'did not find any
	End Function
End Class

Public Class ProcessActionsTab
	Implements IICPTab

	''' <summary>This function should test when the tab has modified data
	''' Returns true if date related columns have changed for process/actions
	''' </summary>
	''' <param name="firstCase">case being tested</param>
	''' <param name="firstEvent">event that was selected for this tab</param>
	''' <remarks>true if data values have changed</remarks>
	Public Function IsModified(firstCase As Business.cCase, firstEvent As Business.cEvent, today As Date) As Boolean Implements IICPTab.IsModified
		If firstCase Is Nothing OrElse firstEvent Is Nothing Then Return False

		For Each m As Business.cCaseProcessAction In firstCase.CaseProcessActions

			' This is the same created-or-changed test as for fees, applied to each process
			' action.
			If (m.ModifyDate.Date = firstEvent.StartDateTime.Date OrElse _
					m.CreateDate.Date = firstEvent.StartDateTime.Date OrElse _
					m.ModifyDate.Date = today.Date) _
					OrElse _
					m.CreateDate.Date = today.Date Then

				Return True 'found one
			End If
		Next

		Return False	 'did not find any
	End Function
End Class

Public Class ProsecutorPhaseTab
	Implements IICPTab

	''' <summary>This function should test when the tab has modified data
	''' Returns true if date related columns have changed for the prosecutor phase
	''' </summary>
	''' <param name="firstCase">case being tested</param>
	''' <param name="firstEvent">event that was selected for this tab</param>
	''' <remarks>true if data values have changed</remarks>
	Public Function IsModified(firstCase As Business.cCase, firstEvent As Business.cEvent, today As Date) As Boolean Implements IICPTab.IsModified
		If firstCase Is Nothing OrElse firstEvent Is Nothing Then Return False

		For Each m As Business.cCaseCharge In firstCase.CaseCharges

			' Unlike the sentencing tabs, this also counts the charge's create and modify
			' stamps. Any edit to a charge made today or on the hearing day flags this tab.
			If (m.ProsecutorFileDate.Date = firstEvent.StartDateTime.Date OrElse _
					m.ProsecutorFileDate.Date = today.Date OrElse _
				m.ProsecutorFinalDecisionDate.Date = firstEvent.StartDateTime.Date OrElse _
				m.ProsecutorFinalDecisionDate.Date = today.Date OrElse _
					m.CreateDate.Date = firstEvent.StartDateTime.Date OrElse _
					 m.ModifyDate.Date = firstEvent.StartDateTime.Date OrElse _
				   m.CreateDate.Date = today.Date) _
				   OrElse _
				m.ModifyDate.Date = today.Date Then

				Return True 'found one
			End If
		Next

		Return False	 'did not find any
	End Function
End Class

Public Class SentencingTab
	Implements IICPTab

	''' <summary>This function should test when the tab has modified data
	''' Returns true if date related columns have changed for sentencing
	''' </summary>
	''' <param name="firstCase">case being tested</param>
	''' <param name="firstEvent">event that was selected for this tab</param>
	''' <remarks>true if data values have changed</remarks>
	Public Function IsModified(firstCase As Business.cCase, firstEvent As Business.cEvent, today As Date) As Boolean Implements IICPTab.IsModified
		If firstCase Is Nothing OrElse firstEvent Is Nothing Then Return False

		For Each m As Business.cCaseCharge In firstCase.CaseCharges

			' This condition is the same as in MuniSentencingTab, so a change to one leaves
			' the two tabs reporting differently.
			If (m.SentenceEffectiveDate.Date = firstEvent.StartDateTime.Date OrElse _
					m.SentenceImposedDate.Date = firstEvent.StartDateTime.Date OrElse _
					m.CourtDecisionDate.Date = firstEvent.StartDateTime.Date OrElse _
					m.SentenceEffectiveDate.Date = today.Date OrElse _
					m.SentenceImposedDate.Date = today.Date) _
					OrElse _
					m.CourtDecisionDate.Date = today.Date Then

				Return True 'found one
			End If
		Next

		Return False	 'did not find any
	End Function
End Class
