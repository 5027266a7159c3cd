' Manages the case-fee grid: deleting and adding fee rows, and turning editing tools on or off.
' Each fee row keeps its cCaseFee in UserData, and the delete path reads it back from there.
' Adding a fee group saves one case fee per fee and appends a row for each. It then applies the
' group's default base fine amount to the fees flagged JustAdded, clears every flag and restores
' the trailing blank row. SetToolPermissions combines the read-only state with the user's
' UpdateCaseFees right.
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting

Partial Public Class ucCaseFeesGrid
	Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

#Region " Declarations "

#End Region

	''' <summary>
	''' pRow is a grid row index, and rows below Rows.Fixed are header rows.
	''' </summary>
	Private Sub DeleteFeeRow(ByVal pRow As Integer)

		'  Is the user permitted to delete fees?
		If [ReadOnly] _
		OrElse Not CourtGlobal.CurrentUser.Rights.CanAccess("UpdateCaseFees") Then Exit Sub


		'  Is the clicked grid row a valid row?
		If pRow < fgFees.Rows.Fixed Then Exit Sub

		'  Is the fee shown on the selected row a valid fee?
		Dim lcCaseFee As cCaseFee = CType(fgFees.Rows(pRow).UserData, cCaseFee)
		' A row without UserData, such as the blank entry row that AddEditRow appends, stops here.
		If lcCaseFee Is Nothing Then Exit Sub
		If lcCaseFee.FeeID = 0 Then Exit Sub
		If lcCaseFee.Assessed Then
			MessageBox.Show("This fee has been assessed and cannot be deleted.", "Cannot Delete Fee", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If

		'  Has the fee been paid?
		If lcCaseFee.AmountPaid > 0 Then
			Dim lcFee As cFee = lcCaseFee.Fee
			' Only these three fee types may be deleted after payment; any other paid fee is
			' refused.
			Select Case lcFee.FeeType
				Case ElementFeeTypes.Bond
				'Do nothing; go on
				Case 12     ' Insurance Processing Fee
				'Do nothing; go on
				Case ElementFeeTypes.TrafficSchool
				'Do nothing; go on
				Case Else
					' The message depends on what is still owed: paid 50 with 20 outstanding gives
					' "partially paid", and 0 outstanding gives "already paid".
					If lcCaseFee.AmountOutstanding > 0 Then
						MessageBox.Show("This fee has already been partially paid and cannot be deleted.", "Cannot Delete Fee", MessageBoxButtons.OK, MessageBoxIcon.Error)
					Else
						MessageBox.Show("This fee has already been paid and cannot be deleted.", "Cannot Delete Fee", MessageBoxButtons.OK, MessageBoxIcon.Error)
					End If
					Exit Sub
			End Select
		End If

		Dim lResult As DialogResult = MessageBox.Show("Are you sure you want to delete fee " & lcCaseFee.ToString() & "?", "Confirm Fee Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
		If lResult = DialogResult.Yes Then

			' The fee is detached from payment plans and child fees before Delete runs. With a
			' parent case the plan removal goes through the case; otherwise the fee removes
			' itself.
			If Not ParentCase Is Nothing Then
				ParentCase.RemoveCaseFeeFromPaymentPlan(lcCaseFee)
			Else
				lcCaseFee.RemoveFromRelatedPaymentPlans()
			End If

			lcCaseFee.UnassignRelatedChildCaseFees()

			lcCaseFee.Delete(True)

			' Refresh the fees now...
			CaseFees.Refresh()

			Refresh()

		End If

		' The subtotal is recalculated even when the user answers No.
		SubTotalFees()
	End Sub


	''' <summary>
	''' Looks up the "Report" query under customFeesQueryKey and returns if it is missing or its
	''' text is blank.
	''' </summary>
	Private Sub RunCustomFeesReport()
		Dim lcQuery As FENRIZA.Court.Business.cQuery

		lcQuery = CourtGlobal.Globals.Queries.GetByQueryKeyQueryType(customFeesQueryKey, "Report")
		If lcQuery Is Nothing OrElse String.IsNullOrWhiteSpace(lcQuery.QueryText) Then Exit Sub

		' Only one report window is allowed: a visible one blocks a new run, and an existing
		' window and report are disposed before rebuilding for ParentCase.
		If Not frmShowReport Is Nothing AndAlso frmShowReport.Visible Then
			Exit Sub
		End If
		DisposeFrmShowReport()
		DisposeCustomQueryReport()
		customQueryReport = New cReport(lcQuery)
		customQueryReport.AddBaseItem(ParentCase, False)
		' The window opens only when the report reports IsReady.
		If Not customQueryReport Is Nothing AndAlso customQueryReport.IsReady Then
			frmShowReport = New frmShowReport(customQueryReport, lcQuery.Description)
			frmShowReport.Show()
		End If

	End Sub

	Private Sub ucCaseFeesGrid_ReadOnlyChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReadOnlyChanged
		SetToolPermissions([ReadOnly])
	End Sub

	''' <summary>
	''' Tools are read-only when the argument is True or the user lacks UpdateCaseFees. Menu and
	''' toolbar items are changed only if their keys exist.
	''' </summary>
	Public Sub SetToolPermissions(ByVal pbReadOnly As Boolean)
		'  Completely disable fee-editing tools if the user does not have permission to edit case fees.
		pbReadOnly = pbReadOnly Or Not CourtGlobal.CurrentUser.Rights.CanAccess("UpdateCaseFees")

		'  Should we disable the _CaseFeeDisbursmentsGrid grid?
		If Not _CaseFeeDisbursmentsGrid Is Nothing Then _CaseFeeDisbursmentsGrid.ReadOnly = pbReadOnly

		'  Enable / disable the add fees buttons.
		If mnuAddFees.DropDownItems.ContainsKey("AddFee") Then mnuAddFees.DropDownItems("AddFee").Enabled = Not pbReadOnly
		If mnuAddFees.DropDownItems.ContainsKey("AddFeeGroup") Then mnuAddFees.DropDownItems("AddFeeGroup").Enabled = Not pbReadOnly
		If mnuAddFees.DropDownItems.ContainsKey("AddStatuteFees") Then mnuAddFees.DropDownItems("AddStatuteFees").Enabled = Not pbReadOnly

		If utmMain.Items.ContainsKey("RecalculateDisbursements") Then utmMain.Items("RecalculateDisbursements").Enabled = Not pbReadOnly

		If pbReadOnly Then
			DeleteSelectedFee.Enabled = False
		Else
			' Deleting also needs the DeleteUnassessedFees right.
			DeleteSelectedFee.Enabled = CourtGlobal.CurrentUser.Rights.CanAccess("DeleteUnassessedFees")
		End If

		AssessFees.Enabled = Not pbReadOnly
		fgFees.AllowEditing = Not pbReadOnly

		' Read-only grids use the grey Control colour, and editable ones use the Window colour.
		If pbReadOnly Then
			fgFees.Styles("Normal").BackColor = SystemColors.Control
			fgFees.Styles("Alternate").BackColor = SystemColors.Control
		Else
			fgFees.Styles("Normal").BackColor = SystemColors.Window
			fgFees.Styles("Alternate").BackColor = SystemColors.Window
		End If

	End Sub


	''' <summary>
	''' Adds a blank entry row, but only if the last row is already filled. AndAlso binds tighter
	''' than OrElse, so without drawDown column 2 must be non-empty, and with drawDown column 9 must
	''' be non-Nothing.
	''' </summary>
	Private Sub AddEditRow()
		Try
			If [ReadOnly] OrElse Not CourtGlobal.CurrentUser.Rights.CanAccess("UpdateCaseFees") Then Exit Sub

			Dim lcRow As Row = fgFees.Rows(fgFees.Rows.Count - 1)
			If Not lcRow Is Nothing Then
				Dim lcAmountColumn As Integer = 2
				If Not drawDown AndAlso Not lcRow.Item(lcAmountColumn) Is Nothing AndAlso lcRow.Item(lcAmountColumn).ToString <> String.Empty OrElse
					 drawDown AndAlso Not lcRow.Item(9) Is Nothing Then

					Dim lcNewRow As Row = fgFees.Rows.Add

					' The label equals the new row's index, so a new row at index 4 shows "4.".
					lcNewRow(0) = (fgFees.Rows.Count - 1).ToString & "."     ' seq no

					' Every cell except FeeCode gets the "NoCell" style on the entry row.
					fgFees.SetCellStyle(lcNewRow.Index, FeeCols.Assessed, "NoCell")
					fgFees.SetCellStyle(lcNewRow.Index, FeeCols.ChargeCount, "NoCell")
					fgFees.SetCellStyle(lcNewRow.Index, FeeCols.FeeCode, "FeeCode")
					fgFees.SetCellStyle(lcNewRow.Index, FeeCols.FeeDescription, "NoCell")
					fgFees.SetCellStyle(lcNewRow.Index, FeeCols.FineAmount, "NoCell")
					fgFees.SetCellStyle(lcNewRow.Index, FeeCols.InterestDue, "NoCell")
					fgFees.SetCellStyle(lcNewRow.Index, FeeCols.AmountPaid, "NoCell")
					fgFees.SetCellStyle(lcNewRow.Index, FeeCols.AmountOutstanding, "NoCell")
					fgFees.SetCellStyle(lcNewRow.Index, FeeCols.TotalFee, "NoCell")
					fgFees.SetCellStyle(lcNewRow.Index, FeeCols.EffectiveDate, "NoCell")

					If drawDown Then
						fgFees.Select(lcNewRow.Index, FeeCols.FeeCode)
					Else
						If Not mbChangedOnGrid Then
							fgFees.Select(lcRow.Index, FeeCols.FeeCode)
						End If
					End If
				End If
			End If
		Catch ex As Exception
			CourtGlobal.ShowError(ex, "")
		End Try
	End Sub

#Region "Add Fees"


	''' <summary>
	''' Binds the case fee to a new row's UserData, which DeleteFeeRow later reads back.
	''' </summary>
	Private Sub AddFeeRow(ByRef pcCaseFee As cCaseFee)

		Dim lcRow As Row = fgFees.Rows.Add

		lcRow.UserData = pcCaseFee

		RefreshRow(lcRow.Index)

	End Sub


	Private Sub AddFees(ByRef pcFeeGroup As cFeeGroup)

		Try

			Dim lcCaseFee As cCaseFee
			' Drops the trailing entry row so the new fees are not placed after it; AddEditRow
			' restores it at the end.
			If fgFees.Rows.Count > 1 Then fgFees.Rows.Remove(fgFees.Rows(fgFees.Rows.Count - 1))

			CourtGlobal.FreezePainting(Me, True)

			' Each case fee is saved at once and flagged JustAdded so the passes below touch only
			' this call's fees.
			For Each lcFee As FENRIZA.Court.Business.cFee In pcFeeGroup.Fees
				Dim lcNewFee As cFee = lcFee
				lcCaseFee = CaseFees.CreateNew
				lcCaseFee.FeeID = lcNewFee.FeeID
				lcCaseFee.JustAdded = True
				lcCaseFee.Save()
				AddFeeRow(lcCaseFee)
			Next

			Dim lcFirstFee As FENRIZA.Court.Business.cFee = Nothing
			' With a default of 100, a Fine fee gets a BaseFineAmount of 100. A nonzero default
			' also sets TotalFee to 100 on fees that need a base amount to calculate.
			For Each lccFee As FENRIZA.Court.Business.cCaseFee In CaseFees
				If lccFee.JustAdded Then
					lcFirstFee = CourtGlobal.Globals.Fees.GetByFeeID(lccFee.FeeID)
					If lcFirstFee.FeeType = FeeTypes.Fine Then
						lccFee.BaseFineAmount = pcFeeGroup.DefaultBaseFineAmount
					Else
						If pcFeeGroup.DefaultBaseFineAmount <> 0 Then
							If lcFirstFee.RequiresFeeBaseAmountToCalculate Then
								lccFee.TotalFee = pcFeeGroup.DefaultBaseFineAmount
							End If
						End If
					End If

					RefreshRow(lccFee)
				End If
			Next

			' A second pass assigns the fine base amount again after the first pass has run
			' through every just-added fee, then refreshes each row.
			For Each lccFee As FENRIZA.Court.Business.cCaseFee In CaseFees
				If lccFee.JustAdded Then
					lcFirstFee = CourtGlobal.Globals.Fees.GetByFeeID(lccFee.FeeID)
					If lcFirstFee.FeeType = FeeTypes.Fine Then
						lccFee.BaseFineAmount = pcFeeGroup.DefaultBaseFineAmount
					End If
					RefreshRow(lccFee)
				End If
			Next

			' Clears the flag on all case fees, so a later call does not reprocess these.
			For Each lcOtherFee As FENRIZA.Court.Business.cCaseFee In CaseFees
				lcOtherFee.JustAdded = False
			Next

			lcFirstFee = Nothing

			AddEditRow()
			SubTotalFees()

		Catch ex As Exception
			CourtGlobal.ShowError(ex, "")
		Finally
			' Painting is unfrozen even when an error was shown.
			CourtGlobal.FreezePainting(Me, False)
		End Try
	End Sub


#End Region



End Class
