' Carries out case-level actions from the main window's tabbed MDI area, always starting from the
' case form in the active tab. CopyDockets takes the target cases from the active tab and the
' source cases from every open case form, then passes both lists to a copy dialog. The seal,
' expunge and confidential functions each branch on the case's current CaseSecurity. From Normal
' they apply the new status after a yes/no prompt; from their own status they reverse it only
' after that prompt and an override dialog; any other status just shows a message. After a change
' they retitle the three security buttons and refresh any party and charge controls found on the
' case form.
Imports System.ComponentModel
Imports FENRIZA.DradaNo
Imports FENRIZA.Utilities
Imports FENRIZA.SharedRemoting
Imports CourtConstants
Imports FENRIZA.Common.Interfaces
Imports FENRIZA.Common
Imports FENRIZA.Court.Business
Partial Public Class frmMain
	Inherits FENRIZA.DradaNo.FENRIZAForm

#Region "Public Functions"

	''' <summary>
	''' Nothing happens unless the active tab holds a case form, and frmCopyDockets opens only when
	''' both the target list and the source list are non-empty.
	''' </summary>
	Public Sub CopyDockets()
		Dim lstTargetCases As New List(Of cCase)
		Dim lstFromCases As New List(Of cCase)
		If utMDI.ActiveTab IsNot Nothing AndAlso TypeOf utMDI.ActiveTab.Form Is frmCaseInformation Then
			Dim currentTab As frmCaseInformation = TryCast(utMDI.ActiveTab.Form, frmCaseInformation)
			If Not currentTab Is Nothing Then
				' In edit mode the single target is the case being edited. In select or
				' multi-select mode the targets are the rows picked in fgList, read only when the
				' grid has a CaseID column.
				Select Case currentTab.OpenMode
					Case frmCaseInformation.eOpenMode.omEditObject
						lstTargetCases.Add(currentTab.CaseObject)
					Case frmCaseInformation.eOpenMode.omMultiSelect, frmCaseInformation.eOpenMode.omSelect
						If currentTab.fgList.Cols.Contains(NameOf(cBaseCase.CaseID)) Then
							lstTargetCases.AddRange(currentTab.SelectedCases(currentTab.fgList))
						End If
				End Select

				Dim targetTab As frmCaseInformation = Nothing
				Dim innerTab As Infragistics.Win.UltraWinTabbedMdi.MdiTab
				' Every tab in every tab group is walked, including the active tab itself, so
				' cases already chosen as targets are skipped below and a case is never listed as
				' its own source.
				For Each tabGroup As Infragistics.Win.UltraWinTabbedMdi.MdiTabGroup In utMDI.TabGroups
					For Each innerTab In tabGroup.Tabs
						If TypeOf innerTab.Form Is frmCaseInformation Then
							targetTab = CType(innerTab.Form, frmCaseInformation)
							Select Case targetTab.OpenMode
								Case frmCaseInformation.eOpenMode.omEditObject
									' This Continue For advances the innerTab loop, so an edited
									' case that is also a target is passed over.
									If lstTargetCases.Contains(targetTab.CaseObject) Then Continue For

									lstFromCases.Add(targetTab.CaseObject)
								Case frmCaseInformation.eOpenMode.omMultiSelect, frmCaseInformation.eOpenMode.omSelect
									' CurrentListCases is enumerated as DictionaryEntry pairs, and
									' entries whose value is not a cCase are ignored.
									If targetTab.CurrentListCases IsNot Nothing Then
										Dim tmpCase As cCase = Nothing
										For Each converted As DictionaryEntry In targetTab.CurrentListCases
											If TypeOf converted.Value Is cCase Then
												tmpCase = CType(converted.Value, cCase)
												' These Continue For statements advance the entry
												' loop, not the tab loop. A listed case is skipped
												' if it is a target or was already collected, so
												' each one appears once among the sources.
												If lstTargetCases.Contains(tmpCase) Then Continue For
												If lstFromCases.Contains(tmpCase) Then Continue For
												lstFromCases.Add(tmpCase)
											End If
										Next
									End If
							End Select

						End If
					Next
				Next
				' Both checks run independently. With no targets and no sources the user sees two
				' messages in turn and the dialog is not opened; with one empty list only its
				' message appears.
				Dim bProceed As Boolean = True
				If lstTargetCases.Count = 0 Then
					MessageBox.Show("No target case(s) selected.", "Cancelling Copy", MessageBoxButtons.OK, MessageBoxIcon.Information)
					bProceed = False
				End If
				If lstFromCases.Count = 0 Then
					MessageBox.Show("No from case(s) selected", "Cancelling Copy", MessageBoxButtons.OK, MessageBoxIcon.Information)
					bProceed = False
				End If
				If bProceed Then
					' The Using block disposes the copy dialog when it closes, and its dialog
					' result is not inspected.
					Using copyForm As New frmCopyDockets(lstTargetCases, lstFromCases)
						copyForm.ShowDialog()
					End Using
				End If

				lstFromCases.Clear()
				lstTargetCases.Clear()
			End If
		End If
	End Sub

	''' <summary>
	''' Method to seal the currently active case
	''' </summary>
	Public Function SealActiveCase() As KeyValuePair(Of Boolean, Business.cCase)
		' The return pairs Key, which is True only when a seal or un-seal was applied, with Value,
		' the case acted on. Value stays Nothing when the active tab is not a case form or has no
		' case, so callers can tell that apart from a declined or blocked action.
		Dim bRetVal As Boolean = False
		Dim currentCase As cCase = Nothing
		If utMDI.ActiveTab IsNot Nothing AndAlso TypeOf utMDI.ActiveTab.Form Is frmCaseInformation Then
			Dim currentTab As frmCaseInformation = TryCast(utMDI.ActiveTab.Form, frmCaseInformation)
			If currentTab.CaseObject IsNot Nothing Then
				Dim aCase As cCase = currentTab.CaseObject
				' The case's read-only flag is saved, set to the tab's ReadOnly for the duration
				' of the action, and restored in Finally even if sealing or a dialog throws.
				Dim bReadOnly As Boolean = aCase.BaseObjectReadOnly
				aCase.BaseObjectReadOnly = currentTab.ReadOnly
				Try
					currentCase = aCase
					' Only Normal and Sealed lead to a change. Every other status, including any
					' value not listed, only explains why sealing is blocked and returns False.
					Select Case aCase.CaseSecurity
						Case CaseSecurity.Normal
							If MessageBox.Show("Are you sure you want to SEAL Case # " & aCase.CaseNumber & " ?", "Are you sure?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
								' The case is sealed before the tab is redisplayed and the buttons
								' retitled, so the screen shows the new status. After sealing,
								' btnSeal offers Un-Seal while the other two buttons keep their
								' default labels.
								aCase.SealCase()
								currentTab.DisplayTopMostCaseTab(aCase)
								btnSeal.Text = "Un-Seal"
								btnExpunge.Text = "Expunge"
								btnSeal.Enabled = True
								btnExpunge.Enabled = True
								btnConfidential.Text = "Set Confidential"
								btnConfidential.Enabled = True
								' Controls.Find searches nested children by control Name, and the
								' first match is cast to its expected type. Any exception here is
								' swallowed, so a failed refresh does not stop the method
								' reporting success for a seal already applied.
								Try
									'Just refresh all the relevant controls
									If currentTab.utcCase.Controls.Find("ucGeneralScreen", True).Length > 0 Then
										CType(currentTab.utcCase.Controls.Find("ucGeneralScreen", True)(0), ucGeneralScreen).Refresh(ucGeneralScreen.GeneralArea.Parties)
									End If
									If currentTab.utcCase.Controls.Find("myCasePartiesGeneral", True).Length > 0 Then
										CType(currentTab.utcCase.Controls.Find("myCasePartiesGeneral", True)(0), myCasePartiesGeneral).Refresh()
									End If
									If currentTab.utcCase.Controls.Find("myCaseParties", True).Length > 0 Then
										CType(currentTab.utcCase.Controls.Find("myCaseParties", True)(0), myCaseParties).Refresh()
									End If
									If currentTab.utcCase.Controls.Find("ucChargeDetails", True).Length > 0 Then
										' On sealing, the charge details control is refreshed and
										' also has its party name dropdowns repopulated.
										CType(currentTab.utcCase.Controls.Find("ucChargeDetails", True)(0), IChargeDetails).Refresh()
										CType(currentTab.utcCase.Controls.Find("ucChargeDetails", True)(0), IChargeDetails).RepopulatePartyNameDropdowns()
									End If
								Catch
								End Try
								bRetVal = True
							End If
						Case CaseSecurity.Sealed
							' Un-sealing needs two confirmations: the yes/no prompt, then
							' frmOverride, built from the case's base item, returning OK. Any
							' other result leaves the case sealed and the result False.
							If MessageBox.Show("Are you sure you want to un-seal case# " & aCase.CaseNumber & "?", "Un-Seal Case", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
								Dim frmOver As New frmOverride(currentTab.CaseObject.ToBaseItem, "Un-Seal Case")
								If frmOver.ShowDialog() = DialogResult.OK Then
									aCase.UnSealCase()
									currentTab.DisplayTopMostCaseTab(aCase)
									btnSeal.Text = "Seal"
									btnExpunge.Text = "Expunge"
									btnSeal.Enabled = True
									btnExpunge.Enabled = True
									btnConfidential.Text = "Set Confidential"
									btnConfidential.Enabled = True
									Try
										'Just refresh all the relevant controls
										If currentTab.utcCase.Controls.Find("ucGeneralScreen", True).Length > 0 Then
											CType(currentTab.utcCase.Controls.Find("ucGeneralScreen", True)(0), ucGeneralScreen).Refresh(ucGeneralScreen.GeneralArea.Parties)
										End If
										If currentTab.utcCase.Controls.Find("myCasePartiesGeneral", True).Length > 0 Then
											CType(currentTab.utcCase.Controls.Find("myCasePartiesGeneral", True)(0), myCasePartiesGeneral).Refresh()
										End If
										If currentTab.utcCase.Controls.Find("myCaseParties", True).Length > 0 Then
											CType(currentTab.utcCase.Controls.Find("myCaseParties", True)(0), myCaseParties).Refresh()
										End If
										If currentTab.utcCase.Controls.Find("ucChargeDetails", True).Length > 0 Then
											' After un-sealing, the charge details control only
											' repopulates its party name dropdowns and gets no
											' full Refresh.
											CType(currentTab.utcCase.Controls.Find("ucChargeDetails", True)(0), IChargeDetails).RepopulatePartyNameDropdowns()
										End If
									Catch
									End Try
									bRetVal = True
								End If
								' The override form is disposed once its result has been read,
								' whether or not it was OK.
								frmOver.Dispose()
							End If
						' Expunged, Confidential, HideFromWeb and VORRequired each block sealing,
						' and the message names the step needed first.
						Case CaseSecurity.Expunged
							MessageBox.Show("Case# " & aCase.CaseNumber & " is currently expunged and must be un-expunged before it can be sealed.", "Cannot Seal Case", MessageBoxButtons.OK, MessageBoxIcon.Information)
						Case CaseSecurity.Confidential
							MessageBox.Show("Case# " & aCase.CaseNumber & " is currently set as confidential and must be set as public before it can be sealed.", "Cannot Seal Case", MessageBoxButtons.OK, MessageBoxIcon.Information)
						Case CaseSecurity.HideFromWeb
							MessageBox.Show("Case# " & aCase.CaseNumber & " is currently hidden from web and must be un-hidden from web before it can be sealed.", "Cannot Seal Case", MessageBoxButtons.OK, MessageBoxIcon.Information)
						Case CaseSecurity.VORRequired
							MessageBox.Show("Case# " & aCase.CaseNumber & " is currently set as VOR Required and must be set to normal before it can be sealed.", "Cannot Seal Case", MessageBoxButtons.OK, MessageBoxIcon.Information)
						Case Else
							' The enum's ToString gives its member name, or its number for a value
							' with no defined name.
							MessageBox.Show("Case# " & aCase.CaseNumber & " has unknown CaseSecurity value of " & aCase.CaseSecurity.ToString & ".", "Cannot Seal Case", MessageBoxButtons.OK, MessageBoxIcon.Information)
					End Select
				Finally
					aCase.BaseObjectReadOnly = bReadOnly
				End Try
			End If
		End If
		Return New KeyValuePair(Of Boolean, cCase)(bRetVal, currentCase)
	End Function

	''' <summary>
	''' Method to expunge the currently active case
	''' </summary>
	Public Function ExpungeActiveCase() As KeyValuePair(Of Boolean, Business.cCase)
		' Follows the same return contract as SealActiveCase. Normal is expunged after one prompt;
		' Expunged is reversed only after a prompt and an override; Sealed and every other status
		' are refused with a message.
		Dim bRetVal As Boolean = False
		Dim currentCase As cCase = Nothing
		If utMDI.ActiveTab IsNot Nothing AndAlso TypeOf utMDI.ActiveTab.Form Is frmCaseInformation Then
			Dim currentTab As frmCaseInformation = TryCast(utMDI.ActiveTab.Form, frmCaseInformation)
			If currentTab.CaseObject IsNot Nothing Then
				Dim aCase As cCase = currentTab.CaseObject
				' The read-only flag is captured here and written back in Finally, so any change
				' made to it while expunging or un-expunging is undone on exit.
				Dim bReadOnly As Boolean = aCase.BaseObjectReadOnly
				currentCase = aCase
				Try
					Select Case aCase.CaseSecurity
						Case CaseSecurity.Normal
							If MessageBox.Show("Are you sure you want to EXPUNGE Case # " & aCase.CaseNumber & " ?", "Are you sure?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
								' After expunging, btnExpunge offers Un-Expunge, while Seal and
								' Set Confidential keep their default labels.
								aCase.ExpungeCase()
								currentTab.DisplayTopMostCaseTab(aCase)
								btnSeal.Text = "Seal"
								btnExpunge.Text = "Un-Expunge"
								btnSeal.Enabled = True
								btnExpunge.Enabled = True
								btnConfidential.Text = "Set Confidential"
								btnConfidential.Enabled = True
								Try
									'Just refresh all the relevant controls
									If currentTab.utcCase.Controls.Find("ucGeneralScreen", True).Length > 0 Then
										CType(currentTab.utcCase.Controls.Find("ucGeneralScreen", True)(0), ucGeneralScreen).Refresh(ucGeneralScreen.GeneralArea.Parties)
									End If
									If currentTab.utcCase.Controls.Find("myCasePartiesGeneral", True).Length > 0 Then
										CType(currentTab.utcCase.Controls.Find("myCasePartiesGeneral", True)(0), myCasePartiesGeneral).Refresh()
									End If
									If currentTab.utcCase.Controls.Find("myCaseParties", True).Length > 0 Then
										CType(currentTab.utcCase.Controls.Find("myCaseParties", True)(0), myCaseParties).Refresh()
									End If
									If currentTab.utcCase.Controls.Find("ucChargeDetails", True).Length > 0 Then
										' Here the charge details control gets a plain Refresh,
										' without its party name dropdowns being repopulated.
										CType(currentTab.utcCase.Controls.Find("ucChargeDetails", True)(0), IChargeDetails).Refresh()
									End If
								Catch
								End Try
								bRetVal = True
							End If
						Case CaseSecurity.Sealed
							MessageBox.Show("Case# " & aCase.CaseNumber & " is currently sealed and must be un-sealed before it can be expunged.", "Cannot Expunge Case", MessageBoxButtons.OK, MessageBoxIcon.Information)
						Case CaseSecurity.Expunged
							' Un-expunging uses the same two-step confirmation as un-sealing, with
							' the override titled Un-Expunge Case. Declining either step leaves
							' the case expunged and the result False.
							If MessageBox.Show("Are you sure you want to un-expunge case# " & aCase.CaseNumber & "?", "Un-Expunge Case", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
								Dim frmOver As New frmOverride(currentTab.CaseObject.ToBaseItem, "Un-Expunge Case")
								If frmOver.ShowDialog() = DialogResult.OK Then
									aCase.UnExpungeCase()
									currentTab.DisplayTopMostCaseTab(aCase)
									btnSeal.Text = "Seal"
									btnExpunge.Text = "Expunge"
									btnSeal.Enabled = True
									btnExpunge.Enabled = True
									btnConfidential.Text = "Set Confidential"
									btnConfidential.Enabled = True
									Try
										'Just refresh all the relevant controls
										If currentTab.utcCase.Controls.Find("ucGeneralScreen", True).Length > 0 Then
											CType(currentTab.utcCase.Controls.Find("ucGeneralScreen", True)(0), ucGeneralScreen).Refresh(ucGeneralScreen.GeneralArea.Parties)
										End If
										If currentTab.utcCase.Controls.Find("myCasePartiesGeneral", True).Length > 0 Then
											CType(currentTab.utcCase.Controls.Find("myCasePartiesGeneral", True)(0), myCasePartiesGeneral).Refresh()
										End If
										If currentTab.utcCase.Controls.Find("myCaseParties", True).Length > 0 Then
											CType(currentTab.utcCase.Controls.Find("myCaseParties", True)(0), myCaseParties).Refresh()
										End If
										If currentTab.utcCase.Controls.Find("ucChargeDetails", True).Length > 0 Then
											CType(currentTab.utcCase.Controls.Find("ucChargeDetails", True)(0), IChargeDetails).Refresh()
										End If
									Catch
									End Try
									bRetVal = True
								End If
								frmOver.Dispose()
							End If
						Case CaseSecurity.Confidential
							MessageBox.Show("Case# " & aCase.CaseNumber & " is currently set as confidential and must be set as public before it can be expunged.", "Cannot Expunge Case", MessageBoxButtons.OK, MessageBoxIcon.Information)
						Case CaseSecurity.HideFromWeb
							MessageBox.Show("Case# " & aCase.CaseNumber & " is currently hidden from web and must be un-hidden from web before it can be expunged.", "Cannot Expunge Case", MessageBoxButtons.OK, MessageBoxIcon.Information)
						Case CaseSecurity.VORRequired
							MessageBox.Show("Case# " & aCase.CaseNumber & " is currently set as VOR Required and must be set to normal before it can be expunged.", "Cannot Expunge Case", MessageBoxButtons.OK, MessageBoxIcon.Information)
						' Like the other refusals, this branch leaves the case and the buttons
						' untouched and returns False with the case.
						Case Else
							MessageBox.Show("Case# " & aCase.CaseNumber & " has unknown CaseSecurity value of " & aCase.CaseSecurity.ToString & ".", "Cannot Expunge Case", MessageBoxButtons.OK, MessageBoxIcon.Information)
					End Select
				Finally
					aCase.BaseObjectReadOnly = bReadOnly
				End Try
			End If
		End If
		Return New KeyValuePair(Of Boolean, cCase)(bRetVal, currentCase)
	End Function

	''' <summary>
	''' Method to set the active case as confidential
	''' </summary>
	Public Function SetActiveCaseAsConfidential() As KeyValuePair(Of Boolean, cCase)
		' Follows the same return contract as the seal and expunge actions. There is no
		' Try/Finally here and the read-only flag is not saved or changed, so an exception from
		' SetConfidential or SetPublic goes straight to the caller.
		Dim bRetVal As Boolean = False
		Dim currentCase As cCase = Nothing
		If utMDI.ActiveTab IsNot Nothing AndAlso TypeOf utMDI.ActiveTab.Form Is frmCaseInformation Then
			Dim currentTab As frmCaseInformation = TryCast(utMDI.ActiveTab.Form, frmCaseInformation)
			If currentTab.CaseObject IsNot Nothing Then
				Dim aCase As cCase = currentTab.CaseObject
				currentCase = aCase
				Select Case aCase.CaseSecurity
					Case CaseSecurity.Normal
						If MessageBox.Show("Are you sure you want to set Case # " & aCase.CaseNumber & " as CONFIDENTIAL?", "Are you sure?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
							' After the case is marked confidential, btnConfidential is relabelled
							' Set Public to match the new status, and Seal and Expunge keep their
							' default labels.
							aCase.SetConfidential()
							currentTab.DisplayTopMostCaseTab(aCase)
							btnSeal.Text = "Seal"
							btnExpunge.Text = "Expunge"
							btnSeal.Enabled = True
							btnExpunge.Enabled = True
							btnConfidential.Text = "Set Public"
							btnConfidential.Enabled = True
							Try
								'Just refresh all the relevant controls
								If currentTab.utcCase.Controls.Find("ucGeneralScreen", True).Length > 0 Then
									CType(currentTab.utcCase.Controls.Find("ucGeneralScreen", True)(0), ucGeneralScreen).Refresh(ucGeneralScreen.GeneralArea.Parties)
								End If
								If currentTab.utcCase.Controls.Find("myCasePartiesGeneral", True).Length > 0 Then
									CType(currentTab.utcCase.Controls.Find("myCasePartiesGeneral", True)(0), myCasePartiesGeneral).Refresh()
								End If
								If currentTab.utcCase.Controls.Find("myCaseParties", True).Length > 0 Then
									CType(currentTab.utcCase.Controls.Find("myCaseParties", True)(0), myCaseParties).Refresh()
								End If
								If currentTab.utcCase.Controls.Find("ucChargeDetails", True).Length > 0 Then
									CType(currentTab.utcCase.Controls.Find("ucChargeDetails", True)(0), IChargeDetails).Refresh()
								End If
							Catch
							End Try
							bRetVal = True
						End If
					Case CaseSecurity.Sealed
						MessageBox.Show("Case# " & aCase.CaseNumber & " is currently sealed and must be un-sealed before it can be set as confidential.", "Cannot Set Case as Confidential", MessageBoxButtons.OK, MessageBoxIcon.Information)
					Case CaseSecurity.Expunged
						MessageBox.Show("Case# " & aCase.CaseNumber & " is currently expunged and must be un-expunged before it can be set as confidential.", "Cannot Set Case as Confidential", MessageBoxButtons.OK, MessageBoxIcon.Information)
					Case CaseSecurity.Confidential
						' Making a confidential case public needs the yes/no prompt and then an OK
						' from frmOverride. Afterwards all three buttons return to their
						' Normal-state labels.
						If MessageBox.Show("Are you sure you want to set Case# " & aCase.CaseNumber & " as public?", "Set Case as Public", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
							Dim frmOver As New frmOverride(currentTab.CaseObject.ToBaseItem, "Set Case as Public")
							If frmOver.ShowDialog() = DialogResult.OK Then
								aCase.SetPublic()
								currentTab.DisplayTopMostCaseTab(aCase)
								btnSeal.Text = "Seal"
								btnExpunge.Text = "Expunge"
								btnSeal.Enabled = True
								btnExpunge.Enabled = True
								btnConfidential.Text = "Set Confidential"
								btnConfidential.Enabled = True
								Try
									'Just refresh all the relevant controls
									If currentTab.utcCase.Controls.Find("ucGeneralScreen", True).Length > 0 Then
										CType(currentTab.utcCase.Controls.Find("ucGeneralScreen", True)(0), ucGeneralScreen).Refresh(ucGeneralScreen.GeneralArea.Parties)
									End If
									If currentTab.utcCase.Controls.Find("myCasePartiesGeneral", True).Length > 0 Then
										CType(currentTab.utcCase.Controls.Find("myCasePartiesGeneral", True)(0), myCasePartiesGeneral).Refresh()
									End If
									If currentTab.utcCase.Controls.Find("myCaseParties", True).Length > 0 Then
										CType(currentTab.utcCase.Controls.Find("myCaseParties", True)(0), myCaseParties).Refresh()
									End If
									If currentTab.utcCase.Controls.Find("ucChargeDetails", True).Length > 0 Then
										CType(currentTab.utcCase.Controls.Find("ucChargeDetails", True)(0), IChargeDetails).Refresh()
									End If
								Catch
								End Try
								bRetVal = True
							End If
							frmOver.Dispose()
						End If
					' HideFromWeb and VORRequired block the change just as Sealed and Expunged do,
					' leaving the result False.
					Case CaseSecurity.HideFromWeb
						MessageBox.Show("Case# " & aCase.CaseNumber & " is currently hidden from web and must be un-hidden from web before it can be set as confidential.", "Cannot Set Case as Confidential", MessageBoxButtons.OK, MessageBoxIcon.Information)
					Case CaseSecurity.VORRequired
						MessageBox.Show("Case# " & aCase.CaseNumber & " is currently set as VOR Required and must be set to normal before it can be set as confidential.", "Cannot Set Case as Confidential", MessageBoxButtons.OK, MessageBoxIcon.Information)
					Case Else
						MessageBox.Show("Case# " & aCase.CaseNumber & " has unknown CaseSecurity value of " & aCase.CaseSecurity.ToString & ".", "Cannot Set Case as Confidential", MessageBoxButtons.OK, MessageBoxIcon.Information)
				End Select
			End If
		End If
		' currentCase is set as soon as a case is found, so a declined prompt or a blocked status
		' still returns that case, paired with False.
		Return New KeyValuePair(Of Boolean, cCase)(bRetVal, currentCase)
	End Function

#End Region

End Class
