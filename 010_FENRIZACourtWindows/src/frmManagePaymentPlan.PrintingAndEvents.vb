' Prints a query-based report for the payment plan, copies that report onto the plan's other
' cases, and handles the form's events. PrintReport queues a new docket entry for each case after
' the first and subscribes AutoDocketAdditionalCases to the report's QueryAutoDocketFinalized
' event. When that event fires, the handler fills the queued entries with a PDF export of the
' report, then unsubscribes and closes the cases it opened. The other handlers feed edits to
' grids, text boxes, combos and dialogs into PaymentPlan and rerun
' CalculateAmountsAndPopulatefgPayments. The shared mbloading flag stops these handlers from
' reacting while values are being set in code.
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo
Imports FENRIZA.SharedRemoting
Imports FENRIZALib

Partial Public Class frmManagePaymentPlan
	Inherits FENRIZAForm

#Region "Private Methods"
#Region "Documents"

	''' <summary>
	''' Builds the report for the given query and hands it to Printing.Print, bound to the plan, the
	''' current user, the plan's stored defendant and the plan's first case. A queryId of zero or
	''' less does nothing, and any exception is reported through CourtGlobal.ShowError.
	''' </summary>
	Private Sub PrintReport(ByVal queryId As Integer)

		If queryId > 0 Then
			Try
				Dim query As New cQuery(CourtGlobal.Database, CourtGlobal.Globals)
				query.Load(queryId)

				'  If query exists, preview report
				If query.QueryID <= 0 Then
					' A QueryID of zero or below after Load means no query matched the id, so the
					' user is told and nothing is printed.
					Dim sb As New Text.StringBuilder
					sb.AppendLine("Could not locate the query with queryId = " & queryId.ToString & ".")
					MessageBox.Show(sb.ToString, "Could Not Process", MessageBoxButtons.OK, MessageBoxIcon.Information)
				Else
					Dim report As IReport = Nothing
					Dim firstCase As Boolean = True
					Dim caseDocket As cCaseDocket = Nothing
					Dim bCase As cCase = Nothing

					' Other cases are prepared only when the query carries a docket code. The
					' first case in PaymentPlanCases is skipped because the report is printed
					' against it (Items(0) below). For example, a plan with three cases queues two
					' new docket entries.
					If query.DocketCodeID > 0 Then
						For Each pCase As cPaymentPlanCase In PaymentPlan.PaymentPlanCases
							If firstCase = False Then
								' Each additional case is opened as a global case and kept in
								' listGlobalCases, so that AutoDocketAdditionalCases can close it
								' after copying.
								bCase = CourtGlobal.Globals.OpenGlobalCase(pCase.CaseID)
								If listGlobalCases Is Nothing Then
									listGlobalCases = New List(Of cCase)
								End If
								listGlobalCases.Add(bCase)
								' The new, empty docket entry is filled only later, when the
								' report signals that its own auto-docket entry is finalized.
								caseDocket = bCase.CaseDockets.CreateNew
								listAdditionalCaseDocketsToAutodocket.Add(caseDocket)
							End If

							firstCase = False
						Next
					End If

					' The Using block disposes the four business objects once Print returns. The
					' plan is expected to hold at least one case, because Items(0) is read below.
					Using currentCase As New cCase(CourtGlobal.Database, CourtGlobal.Globals),
							  currentClerk As New cParty(CourtGlobal.Database, CourtGlobal.Globals),
							  defendant As New cParty(CourtGlobal.Database, CourtGlobal.Globals),
							  party As New cParty(CourtGlobal.Database, CourtGlobal.Globals)
						Dim paymentPlanCase As cPaymentPlanCase = PaymentPlan.PaymentPlanCases.Items(0)

						'  Load this case so full case caption can be displayed in report
						currentCase.Clear()
						currentCase.Load(paymentPlanCase.CaseID)

						'  Print the currently logged-in user in the CLKPartyID field
						currentClerk.Clear()
						currentClerk.Load(CourtGlobal.Database.CurrentUser.PartyID)

						'  Print the defendant stored for the Payment Plan so the party address and ethnicity data match
						'   the payment plan record selected from in rptPaymentPlan.  (This will not necessarily be the primary defendant either.)
						defendant.Clear()
						defendant.Load(PaymentPlan.PartyID)

						' Each named base item supplies the query field of that name. The plan
						' itself is added without a field name.
						report = bReport.CreateReport(query)
						report.AddBaseItem(PaymentPlan.ToBaseItem, False)
						report.AddBaseItem(currentClerk.ToBaseItem, "CLKPartyID", True, True)
						report.AddBaseItem(defendant.ToBaseItem, "DEFPartyID", True, True)
						' The case-party entry is added only when the case has a first defendant,
						' so DEFCasePartyID may stay unbound.
						If currentCase.FirstDefendantCaseParty IsNot Nothing Then
							report.AddBaseItem(currentCase.FirstDefendantCaseParty.ToBaseItem, "DEFCasePartyID", True, True)
						End If
						report.AddBaseItem(currentCase, "CaseID", True, True)
						' ShowPnlButtons selects the printer target here and also decides whether
						' the button panel is shown on Load.
						If ShowPnlButtons Then
							report.PrinterName = "report"
						Else
							report.PrinterName = "screen"
						End If
						' The handler is attached before Print so that it is in place when the
						' auto-docket entry is finalized. It detaches itself in its own Finally
						' block.
						AddHandler report.QueryAutoDocketFinalized, AddressOf AutoDocketAdditionalCases
						Printing.Print(report, currentCase, Nothing, True, Nothing, False)
						report = Nothing
					End Using

					query = Nothing
				End If
			Catch ex As Exception
				CourtGlobal.ShowError(ex, "")
			End Try
		End If
	End Sub

	''' <summary>
	''' For each queued docket entry, copies the query's finalized auto-docket entry into it and
	''' then adds one document per document on the source entry, storing the report exported as PDF
	''' in each. The Finally block runs even after an error. It detaches this handler, empties the
	''' queue and closes the global cases opened by PrintReport, so the next print starts with empty
	''' lists.
	''' </summary>
	Private Sub AutoDocketAdditionalCases(sender As IReport, e As System.EventArgs)
		Try
			For Each caseDocket As cCaseDocket In listAdditionalCaseDocketsToAutodocket
				'Now that a report was produced for the Query, add that document to all other cases
				cCaseDocket.Copy(sender.Query.QueryAutoDocket, caseDocket, True)

				' Example: a source entry with two documents gives every additional case entry two
				' new documents, each holding its own export of the report.
				Dim docketIndex As Integer = sender.Query.QueryAutoDocket.Documents().Count()

				For i As Integer = 1 To docketIndex
					' The docket is saved after each document is created and before the image is
					' stored. The new document is then reached as the last item in Documents.
					caseDocket.Documents.CreateNew()
					caseDocket.Save()

					caseDocket.Documents.Items(caseDocket.Documents.Count() - 1).SaveImage(sender.ExportToStream(IReport.ExportFormatType.PortableDocFormat), True, 0, True, "", True, True)
				Next
			Next
		Catch ex As Exception
			CourtGlobal.ShowError(ex, "")
		Finally
			RemoveHandler sender.QueryAutoDocketFinalized, AddressOf AutoDocketAdditionalCases

			' Clearing the queue here keeps entries from one print from being filled again by a
			' later report.
			listAdditionalCaseDocketsToAutodocket.Clear()
			If listGlobalCases IsNot Nothing Then
				For Each caseLoop As cCase In listGlobalCases
					CourtGlobal.Globals.CloseGlobalCase(caseLoop)
				Next
				listGlobalCases.Clear()
				listGlobalCases = Nothing
			End If
		End Try
	End Sub

#End Region
#Region "Populate screens"

	''' <summary>
	''' Walks the _globalCases dictionary and detaches the form's four child-event handlers from
	''' each case before closing it, so closed cases no longer call back into the form. The
	''' dictionary is then emptied.
	''' </summary>
	Private Sub CloseGlobalCases()

		Dim enumGlobalCases As IDictionaryEnumerator = _globalCases.GetEnumerator()
		Dim bCase As cCase = Nothing

		Do While enumGlobalCases.MoveNext()
			bCase = CType(enumGlobalCases.Value, cCase)
			RemoveHandler bCase.ChildChanged, AddressOf HandleCaseChildChanged
			RemoveHandler bCase.NewChildSaved, AddressOf HandleCaseNewChildSaved
			RemoveHandler bCase.ChildAdded, AddressOf HandleCaseChildAdded
			RemoveHandler bCase.ChildRemoved, AddressOf HandleCaseChildRemoved

			CourtGlobal.Globals.CloseGlobalCase(bCase)
		Loop

		_globalCases.Clear()
	End Sub

#End Region
#End Region

#Region "Events"
#Region "Form"

	Private Sub radNumberMonths_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radNumberMonths.CheckedChanged
		' Unchecking the option also blanks its text box, so only the selected option's box keeps
		' a value.
		txtMonths.Visible = radNumberMonths.Checked
		If radNumberMonths.Checked = False Then
			txtMonths.Text = String.Empty
		End If
	End Sub

	Private Sub radPaymentAmount_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radPaymentAmount.CheckedChanged
		txtPaymentAmount.Visible = radPaymentAmount.Checked
		If radPaymentAmount.Checked = False Then
			txtPaymentAmount.Text = String.Empty
		End If
	End Sub

	Private Sub txtMonths_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMonths.TextChanged
		' TextChanged only marks the box as edited, and only outside loading. The recalculation
		' waits for Validated, so it runs once per edit instead of on every keystroke.
		If mbloading = False Then
			mbTextChanged = True
		End If
	End Sub

	Private Sub txtMonths_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtMonths.Validated
		' The flag is reset after recalculating, so validating again without a new edit skips the
		' work.
		If mbTextChanged = True Then
			CalculateAmountsAndPopulatefgPayments()
			mbTextChanged = False
		End If
	End Sub

	Private Sub txtPaymentAmount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPaymentAmount.TextChanged
		If mbloading = False Then
			mbPaymentAmountTextChanged = True
		End If
	End Sub

	Private Sub txtPaymentAmount_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtPaymentAmount.Validated
		If mbPaymentAmountTextChanged = True Then
			CalculateAmountsAndPopulatefgPayments()
			mbPaymentAmountTextChanged = False
		End If
	End Sub

	Private Sub luFeeTypes_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
		' The selected fee type is recalculated only when the change does not come from loading.
		If mbloading = False Then
			CalculateAmountsAndPopulatefgPayments()
		End If
	End Sub


	Private Sub chkApplyInterest_CheckedChanged(sender As Object, e As EventArgs) Handles chkApplyInterest.CheckedChanged
		If mbloading = False Then
			CalculateAmountsAndPopulatefgPayments()
		End If
	End Sub

	''' <summary>
	''' Releases what the form holds: it clears both fee grids, drops the plan and case references,
	''' empties the party list bound to cboParty, and closes the global cases through
	''' CloseGlobalCases.
	''' </summary>
	Private Sub frmManagePaymentPlan_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
		Dim l As List(Of cCaseParty) = Nothing

		ClearfgCases()
		ClearfgCaseFee()

		' clean references
		_plan = Nothing
		_currentCase = Nothing

		If cboParty.DataSource IsNot Nothing Then
			' The data source is emptied only when it is a List(Of cCaseParty); other source types
			' are left alone.
			l = TryCast(cboParty.DataSource, List(Of cCaseParty))
			If l IsNot Nothing Then
				l.Clear()
				l = Nothing
			End If
		End If

		If _globalCases IsNot Nothing Then
			CloseGlobalCases()
			_globalCases = Nothing
		End If
	End Sub

	Private Sub frmManagePaymentPlan_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
		Try
			'  Saving to table has to be done here or DialogResult not set properly
			If OpenMode = PlanOpenMode.[New] Then
				Dim sb As New Text.StringBuilder
				sb.AppendLine("There is an unsaved payment plan in Manage Payment Plans.")
				sb.AppendLine("Do you wish to save this payment plan?")
				Dim sbMessage As Text.StringBuilder = sb.Replace("payment plan", lblReplacePaymentPlanWithThisText.Text.ToLower).Replace("Payment Plan", lblReplacePaymentPlanWithThisText.Text)

				Dim caption As String = "Unsaved Payment Plan"
				caption = caption.Replace("Payment Plan", lblReplacePaymentPlanWithThisText.Text)
				' Answering Yes cancels the close and brings this form's MDI tab to the front, so
				' the user stays on the form to save. Answering No lets the form close.
				If MessageBox.Show(sbMessage.ToString, caption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
					' Check required new payment plan fields
					Dim paymentPlanType As cFieldDefault = CourtGlobal.Globals.FieldDefaults_GetByFieldNameFieldTableName("PaymentPlanType", "tblPaymentPlan")
					' The plan type counts as unset when the combo's selected value converts to 0.
					' The warning is shown only if the field default marks the type as required.
					If paymentPlanType IsNot Nothing AndAlso paymentPlanType.IsRequired AndAlso (CIntFromObj(cboPaymentPlanType.SelectedValue) = 0) Then
						Dim message As String = "Please select a payment plan type before saving."
						message = message.Replace("payment plan", lblReplacePaymentPlanWithThisText.Text.ToLower)
						Dim caption3 As String = "Payment Plan Type Not Selected!"
						caption3 = caption3.Replace("Payment Plan", lblReplacePaymentPlanWithThisText.Text)
						MessageBox.Show(message, caption3, MessageBoxButtons.OK)
						e.Cancel = True
					End If

					e.Cancel = True

					Dim tab As Infragistics.Win.UltraWinTabbedMdi.MdiTab = CourtGlobal.HandleToMainForm.GetTabByType(GetType(frmManagePaymentPlan))
					If tab IsNot Nothing Then
						CourtGlobal.HandleToMainForm.utMDI.TabGroups(0).SelectedTab = tab
					End If
				End If
			End If
		Catch ex As Exception
		End Try
	End Sub

	''' <summary>
	''' Hides both amount boxes until their radio button is checked and turns header cell (0,0) of
	''' fgCaseFee into a Boolean select-all checkbox. It then sets the default start date before
	''' calling SetDefaults.
	''' </summary>
	Private Sub frmManagePaymentPlan_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
		txtMonths.Visible = False
		txtPaymentAmount.Visible = False
		pnlButtons.Visible = ShowPnlButtons

		'  Add checkbox to first cell of Fixed Cells for fgCaseFee by creating a "style" for cell(0,0)
		Dim style As C1.Win.C1FlexGrid.CellStyle = fgCaseFee.Styles.Add("SELECT", fgCaseFee.Styles.Fixed)
		style.TextAlign = TextAlignEnum.CenterCenter
		style.ImageAlign = ImageAlignEnum.CenterCenter
		style.DataType = GetType(Boolean)
		fgCaseFee.SetCellStyle(0, 0, style)

		Dim startDate As DateTime = CourtGlobal.Database.GetCurrentDateTime
		' The setting is split on ":" and must give exactly three parts, added as years, months
		' and days to the database's current date. For example, "0:1:15" gives today plus one
		' month and fifteen days. Any other number of parts leaves the date at today.
		Dim items As String() = Split(CourtGlobal.Globals.Settings.PaymentPlanStartDateModifier, ":")

		If items.Length = 3 Then
			startDate = DateAdd(DateInterval.Year, CIntFromString(items(0)), startDate)
			startDate = DateAdd(DateInterval.Month, CIntFromString(items(1)), startDate)
			startDate = DateAdd(DateInterval.Day, CIntFromString(items(2)), startDate)
		End If
		pdbStartDate.Value = startDate

		SetDefaults()
	End Sub

#End Region
#Region "Payment Plan"

	Private Sub chkSentToCollections_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSentToCollections.CheckedChanged
		Try
			' When the checkbox is reverted below, mbloading is set around the change, so the
			' CheckedChanged that fires again exits here at once.
			If mbloading = True Then
				Exit Sub
			End If

			' The branch follows the plan's stored state, not the checkbox. After a confirmed
			' send, the caption shows the plan's collections date and the amount as currency with
			' two decimals.
			If (PaymentPlan.SentToCollections = False) Then
				If (MessageBox.Show("Are you sure you wish to send this payment plan to collections?", "Confirm Action", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No) Then
					mbloading = True
					chkSentToCollections.Checked = False
					mbloading = False
					Exit Sub
				Else
					PaymentPlan.SentToCollections = True
					chkSentToCollections.Text = String.Format("Sent To Collections ({0}) ({1})", PaymentPlan.SentToCollectionsDate.ToShortDateString(), FormatCurrency(PaymentPlan.SentToCollectionsAmount, 2))
				End If
			Else
				If (MessageBox.Show("Are you sure you wish to cancel sending this payment plan to collections?", "Confirm Action", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No) Then
					mbloading = True
					chkSentToCollections.Checked = True
					mbloading = False
					Exit Sub
				End If

				PaymentPlan.SentToCollections = False
				chkSentToCollections.Text = "Send To Collections"
			End If
		Catch ex As Exception
			CourtGlobal.ShowError(ex, "")
		End Try
	End Sub

	Private Sub pdbStartDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pdbStartDate.ValueChanged
		' Any change to the start date recalculates at once, without the mbloading check that the
		' other handlers use.
		CalculateAmountsAndPopulatefgPayments()
	End Sub

	Private Sub btnSavePaymentPlan_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSavePaymentPlan.Click
		Try
			' Saving requires at least one selected fee. Messages from ValidatePaymentPlan are
			' shown as warnings, and the user may choose to save anyway.
			If PaymentPlan.FakePaymentPlanCaseFees.CaseFees.Count = 0 Then
				MessageBox.Show("Please select fee(s) for this plan.", "Cannot create Payment Plan", MessageBoxButtons.OK, MessageBoxIcon.Warning)
				Exit Sub
			End If

			Dim message As String = PaymentPlan.ValidatePaymentPlan

			If message.Length > 0 Then
				message = String.Concat(message, vbCrLf, "Do you wish to continue?")
				Dim caption As String = "Payment Plan Not Valid"
				caption = caption.Replace("Payment Plan", lblReplacePaymentPlanWithThisText.Text)

				If MessageBox.Show(message, caption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
					Exit Sub
				End If
			End If

			SaveNewPaymentPlan()
		Catch ex As Exception
			CourtGlobal.ShowError(ex, "")
		End Try
	End Sub


	''' <summary>
	''' Edit mode closes with OK, and None closes with Cancel. New mode saves only when the grids
	''' hold rows beyond their fixed rows. Otherwise it offers to close with Cancel.
	''' </summary>
	Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
		Select Case OpenMode
			Case PlanOpenMode.Edit
				Me.DialogResult = System.Windows.Forms.DialogResult.OK
			Case PlanOpenMode.[New]
				If fgCases.Rows.Count > fgCases.Rows.Fixed AndAlso fgSchedule.Rows.Count > fgCases.Rows.Fixed Then
					SaveNewPaymentPlan()
					' OK is set only for a form that is not an MDI child and only when the save
					' produced a plan ID above zero. An MDI child keeps its DialogResult unset.
					If Me.MdiParent Is Nothing Then
						If PaymentPlan IsNot Nothing AndAlso PaymentPlan.ID > 0 Then
							Me.DialogResult = System.Windows.Forms.DialogResult.OK
						End If
					End If
				Else
					Dim sb As New Text.StringBuilder
					sb.AppendLine("This Payment Plan cannot be saved as is.")
					sb.AppendLine("Do you wish to close anyway?")
					If MessageBox.Show(sb.ToString, "Cannot Save", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
						Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
					End If
				End If
			Case PlanOpenMode.None
				Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
		End Select
	End Sub

	Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
		Me.Close()
	End Sub

	Private Sub picCalc_Click(sender As Object, e As EventArgs) Handles picCalc.Click
		Using calcAmount As New frmCalcPaymentPlanAmount
			' When user clicks 'Calculate' button on calculator, calc amount is returned in MonthlyPaymentAmount property
			If calcAmount.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
				radPaymentAmount.Checked = True
				' The amount is shown with the format "$#,##0.00", so 1234.5 becomes "$1,234.50".
				' The "$" is stripped again before parsing in picRecurrence_Click.
				txtPaymentAmount.Text = calcAmount.MonthlyPaymentAmount.ToString("$#,##0.00")
				CalculateAmountsAndPopulatefgPayments()
			End If
		End Using
	End Sub

#End Region
#Region "Grids - Case Fee"
	''' <summary>
	''' Loads the fees of the case stored in the new row's UserData. The reload is skipped when the
	''' group caption already names that case number, and rows inside the fixed area clear the fee
	''' grid.
	''' </summary>
	Private Sub fgCases_AfterRowColChange(ByVal sender As Object, ByVal e As RangeEventArgs) Handles fgCases.AfterRowColChange
		If fgCases.IsDisposed = False AndAlso fgCases.Disposing = False Then
			If e.NewRange.r1 >= fgCases.Rows.Fixed Then
				Dim bCase As cCase = CType(fgCases.Rows(e.NewRange.r1).UserData, cCase)

				If bCase IsNot Nothing Then
					Dim newText As String = String.Format("Casefees for case # {0} ", bCase.CaseNumber)

					If ugbCaseFees.Text <> newText Then
						ugbCaseFees.Text = newText

						ClearfgCaseFee()

						LoadfgCaseFees(bCase)

						RefreshfgCaseFeesSelectAll()
					End If
				End If
			Else
				ugbCaseFees.Text = "No Case Selected"
				ClearfgCaseFee()
			End If
		End If
	End Sub

	''' <summary>
	''' Row 0 is the select-all checkbox. Its value is copied into column 0 of every row, each fee
	''' is added to or removed from FakePaymentPlanCaseFees, and every case row is refreshed. Any
	''' other row toggles a single fee, refreshes only the case row with that CaseID, and updates
	''' the header checkbox. Both paths end with a recalculation.
	''' </summary>
	Private Sub fgCaseFee_AfterEdit(ByVal sender As Object, ByVal e As RowColEventArgs) Handles fgCaseFee.AfterEdit
		If fgCaseFee.IsDisposed = False AndAlso fgCaseFee.Disposing = False Then
			If e.Row >= 0 Then
				Dim caseFee As cCaseFee = Nothing
				Dim bCase As cCase = Nothing

				If e.Row = 0 Then
					' The loop starts at row 0, so rows whose UserData is not a cCaseFee,
					' including the header, only receive the check value.
					For i As Integer = 0 To fgCaseFee.Rows.Count - 1
						fgCaseFee.Rows(i)(0) = CBoolFromObj(fgCaseFee.Rows(e.Row)(0))

						caseFee = TryCast(fgCaseFee.Rows(i).UserData, cCaseFee)

						If caseFee IsNot Nothing Then
							If CBoolFromObj(fgCaseFee.Rows(e.Row)(0)) Then
								PaymentPlan.FakePaymentPlanCaseFees.AddCaseFee(caseFee.CaseID, caseFee.CaseFeeID)
							Else
								PaymentPlan.FakePaymentPlanCaseFees.RemoveCaseFee(caseFee.CaseID, caseFee.CaseFeeID)
							End If
						End If
					Next

					For Each row As Row In fgCases.Rows
						bCase = TryCast(row.UserData, cCase)

						If bCase IsNot Nothing Then
							RefreshCaseRow(row.Index)
						End If
					Next
				Else
					caseFee = TryCast(fgCaseFee.Rows(e.Row).UserData, cCaseFee)

					If caseFee IsNot Nothing Then
						If CBoolFromObj(fgCaseFee.Rows(e.Row)(0)) Then
							PaymentPlan.FakePaymentPlanCaseFees.AddCaseFee(caseFee.CaseID, caseFee.CaseFeeID)
						Else
							PaymentPlan.FakePaymentPlanCaseFees.RemoveCaseFee(caseFee.CaseID, caseFee.CaseFeeID)
						End If
					End If

					For Each row As Row In fgCases.Rows
						bCase = TryCast(row.UserData, cCase)

						If bCase IsNot Nothing AndAlso caseFee IsNot Nothing AndAlso bCase.CaseID = caseFee.CaseID Then
							RefreshCaseRow(row.Index)

							Exit For
						End If
					Next

					RefreshfgCaseFeesSelectAll()
				End If

				bCase = Nothing
				caseFee = Nothing

				CalculateAmountsAndPopulatefgPayments()
			End If
		End If
	End Sub

	Private Sub fgCaseFee_BeforeEdit(ByVal sender As Object, ByVal e As RowColEventArgs) Handles fgCaseFee.BeforeEdit
		If Not fgCaseFee Is Nothing Then
			If fgCaseFee.IsDisposed = False AndAlso fgCaseFee.Disposing = False Then
				If e.Row >= fgCaseFee.Rows.Fixed AndAlso e.Row < fgCaseFee.Rows.Count Then
					' Column 4 can be edited only when the fee requires a check payee, and column
					' 5 is never editable. Rows outside the data range are not checked here.
					If e.Col = 4 Then
						Dim caseFee As cCaseFee = TryCast(fgCaseFee.Rows(e.Row).UserData, cCaseFee)

						If caseFee IsNot Nothing Then
							e.Cancel = caseFee.RequiresCheckPayeeSelected = False
						End If
					End If

					If e.Col = 5 Then
						e.Cancel = True
					End If
				End If
			End If
		End If
	End Sub

	Private Sub fgCaseFee_CellButtonClick(ByVal sender As Object, ByVal e As RowColEventArgs) Handles fgCaseFee.CellButtonClick
		If fgCaseFee.IsDisposed = False AndAlso fgCaseFee.Disposing = False Then
			If e.Row >= 0 Then
				Dim caseFee As cCaseFee = Nothing

				caseFee = TryCast(fgCaseFee.Rows(e.Row).UserData, cCaseFee)

				If caseFee IsNot Nothing Then
					' The fee is saved and its row redrawn only when the payee dialog returns OK.
					Using selectPayee As New frmSelectCaseFeePayee(PaymentPlan, caseFee)
						If selectPayee.ShowDialog = System.Windows.Forms.DialogResult.OK Then
							caseFee.Save()
							RefreshCaseFeeRow(e.Row)
						End If
					End Using
				End If
			End If
		End If
	End Sub

#End Region
#Region "Party"

	Private Sub cboParty_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboParty.SelectedValueChanged
		' Values of zero or less are ignored, so clearing the combo keeps the previous PartyID.
		If Not PaymentPlan Is Nothing AndAlso CIntFromObj(cboParty.SelectedValue) > 0 Then
			PaymentPlan.PartyID = CIntFromObj(cboParty.SelectedValue)
		End If
	End Sub

#End Region
#Region "Combo: Payment Plan Type"

	Private Sub cboPaymentPlanType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPaymentPlanType.SelectedIndexChanged
		' _loadingPaymentPlanTypes suppresses this handler while the combo is being filled. An ID
		' not found in the global PaymentPlanTypes leaves the type name empty.
		If _loadingPaymentPlanTypes = True Then Exit Sub
		If Not PaymentPlan Is Nothing Then
			PaymentPlan.PaymentPlanTypeID = CIntFromObj(cboPaymentPlanType.SelectedValue)
			If CourtGlobal.Globals.PaymentPlanTypes.Contains(PaymentPlan.PaymentPlanTypeID) Then
				PaymentPlan.PaymentPlanType = CourtGlobal.Globals.PaymentPlanTypes(PaymentPlan.PaymentPlanTypeID).PaymentPlanType
			Else
				PaymentPlan.PaymentPlanType = ""
			End If
		End If
	End Sub

#End Region
#Region "Recurrence"

	''' <summary>
	''' Seeds the recurrence dialog with the start date and with whichever of months or payment
	''' amount is selected, then recalculates when the dialog returns OK.
	''' </summary>
	Private Sub picRecurrence_Click(sender As Object, e As EventArgs) Handles picRecurrence.Click
		Using dialog As New frmRecurrence(PaymentPlan)
			dialog.StartPosition = FormStartPosition.CenterScreen
			dialog.RecurrenceControl.StartDate = pdbStartDate.Value

			If radNumberMonths.Checked Then
				Dim months As Integer = 0
				' TryParse sets the value to 0 when the text does not parse, so an empty or
				' invalid entry reaches the dialog as 0.
				Integer.TryParse(txtMonths.Text, months)
				dialog.RecurrenceControl.NumberMonths = months
			ElseIf radPaymentAmount.Checked Then
				Dim payment As Decimal = 0
				Decimal.TryParse(txtPaymentAmount.Text.Replace("$", ""), payment)
				dialog.RecurrenceControl.PaymentAmount = payment
			End If

			If dialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
				CalculateAmountsAndPopulatefgPayments()
			End If
		End Using
	End Sub

#End Region
#End Region

End Class
