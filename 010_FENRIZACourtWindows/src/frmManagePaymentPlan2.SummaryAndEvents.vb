' Fills and refreshes the grids and summary controls of the payment plan window for the currently
' selected plan, and handles the window's button and grid events. Each grid row carries its
' business object in UserData, and the refresh routines rebuild the row's cells from that object.
' Loading flags are set while grids or the summary are being filled and are reset in Finally
' blocks. OpenMode decides which buttons and summary controls are usable and whether OK saves
' every plan in PaymentPlans. Edits in the plan case fee grid change the fee object first, then
' refresh the matching rows in the plan and case fee grids.
Imports FENRIZA.Court.Business
Imports C1.Win.C1FlexGrid
Imports Infragistics.Win.Misc
Imports FENRIZALib.Conversion

Partial Public Class frmManagePaymentPlan2
    Inherits FENRIZA.DradaNo.FENRIZAForm

    ''' <summary>
    ''' Appends one row per plan case fee without clearing the grid first, so a caller that reloads
    ''' must clear fgPaymentPlanCaseFees beforehand, as RefreshFgSchedule does for the schedule
    ''' grid.
    ''' </summary>
    Private Sub LoadFgPaymentPlanCaseFees()
        Try
            ' The loading flag stays True while rows are added and is reset in Finally, even when
            ' ShowError handles an exception.
            _fgPaymentPlanCaseFeesLoading = True
            If SelectedPaymentPlan IsNot Nothing _
                    AndAlso SelectedPaymentPlan.PaymentPlanCaseFees IsNot Nothing _
                    AndAlso SelectedPaymentPlan.PaymentPlanCaseFees.Count > 0 Then
                For Each pCaseFee As cPaymentPlanCaseFee In SelectedPaymentPlan.PaymentPlanCaseFees
                    AddRowForFgPaymentPlanCaseFees(pCaseFee)
                Next
            End If
            ' Column sizing runs even when no plan or no fees were found, so an emptied grid is
            ' still resized.
            fgPaymentPlanCaseFees.AutoSizeCols()
        Catch ex As Exception
            ShowError(ex, "")
        Finally
            _fgPaymentPlanCaseFeesLoading = False
        End Try
    End Sub

    Private Sub AddRowForFgPaymentPlanCaseFees(paymentPlanCaseFee As cPaymentPlanCaseFee)
        Dim row As Row

        ' RefreshRowForFgPaymentPlanCaseFees reads the fee back from row.UserData and fills
        ' nothing if it is not a cPaymentPlanCaseFee.
        row = AddFgRow(fgPaymentPlanCaseFees, paymentPlanCaseFee)
        RefreshRowForFgPaymentPlanCaseFees(row)
    End Sub

    Private Sub RefreshRowForFgPaymentPlanCaseFees(row As Row)
        Dim paymentPlanCaseFee As cPaymentPlanCaseFee

        If row IsNot Nothing Then
            paymentPlanCaseFee = TryCast(row.UserData, cPaymentPlanCaseFee)
            If paymentPlanCaseFee IsNot Nothing Then
                ' The check column is derived, not stored: a fee with Percentage 0 shows unchecked
                ' and any nonzero percentage shows checked, so setting a percentage to 0 in column
                ' 4 clears the box on the next refresh.
                row.Item(2) = paymentPlanCaseFee.Percentage <> 0D
                row.Item(3) = paymentPlanCaseFee.CaseFee.FeeCode
                row.Item(4) = paymentPlanCaseFee.Percentage
                row.Item(5) = paymentPlanCaseFee.TotalAmount
                row.Item(7) = paymentPlanCaseFee.AmountOutstanding
                row.Item(6) = paymentPlanCaseFee.AmountPaid
            End If
        End If
    End Sub

    Private Sub LoadFgSchedule()
        Dim pSchedule As cPaymentPlanSchedule

        Try
            _fgPaymentScheduleLoading = True
            If SelectedPaymentPlan IsNot Nothing Then
                ' Schedules are added in the order of the plan's collection, one row each, to
                ' whatever rows the grid already holds.
                For Each pSchedule In SelectedPaymentPlan.PaymentPlanSchedules
                    AddRowForFgSchedule(pSchedule)
                Next
                fgSchedule.AutoSizeCols()
            End If
        Catch ex As Exception
            ShowError(ex, "")
        Finally
            _fgPaymentScheduleLoading = False
        End Try
    End Sub

    Private Sub RefreshRowForFgSchedule(row As Row)
        Dim payment As cPaymentPlanSchedule

        ' Column 1 shows the due date, column 2 the amount due and column 3 the amount paid; rows
        ' whose UserData is not a schedule are left untouched.
        If row IsNot Nothing Then
            payment = TryCast(row.UserData, cPaymentPlanSchedule)
            If payment IsNot Nothing Then
                row.Item(1) = payment.PaymentDueDate
                row.Item(2) = payment.AmountDue
                row.Item(3) = payment.PaidAmount
            End If
        End If
    End Sub

    Private Sub AddRowForFgSchedule(paymentPlanSchedule As cPaymentPlanSchedule)
        Dim row As Row
        row = AddFgRow(fgSchedule, paymentPlanSchedule)
        RefreshRowForFgSchedule(row)
    End Sub

    Private Sub RefreshFgSchedule()
        ' Clearing before loading avoids duplicate rows, since LoadFgSchedule only appends.
        ClearFg(fgSchedule)
        LoadFgSchedule()
    End Sub

    ''' <summary>
    ''' Resets the summary only when no plan is selected; with a plan selected nothing is cleared,
    ''' and LoadSelectedPlanSummary overwrites the controls itself.
    ''' </summary>
    Private Sub ClearPlanSummary()
        If SelectedPaymentPlan Is Nothing Then
            radNumberMonths.Checked = False
            radPaymentAmount.Checked = False
            txtMonths.Visible = False
            txtPaymentAmount.Visible = False
            txtMonths.Text = String.Empty
            txtPaymentAmount.Text = String.Empty
            pdbStartDate.Value = Nothing
            chkSentToCollections.Checked = False
            ' The setting is shown as a percentage: a stored rate of 0.075 becomes 7.5 and, with
            ' the "N" format, displays as 7.50.
            txtInterestRate.Text = Format(Globals.Settings.PaymentPlanInterestRate * 100, "N")
            chkApplyInterest.Checked = False
            chkSentToCollections.Text = "Send To Collections"
        End If

    End Sub

    ''' <summary>
    ''' The default start is the database's current date moved by a "years:months:days" setting; for
    ''' example "0:1:15" adds one month and then fifteen days.
    ''' </summary>
    Private Sub SetDefaultStartDate()
        Dim defaultStart As DateTime
        Dim modifier As String()

        defaultStart = Database.GetCurrentDateTime()
        modifier = Split(Globals.Settings.PaymentPlanStartDateModifier, ":")
        ' Anything other than exactly three parts leaves the start date at the database's current
        ' date.
        If modifier.Length = 3 Then
            ' Years, then months, then days are added in that order, so month-end clamping happens
            ' before the day offset is applied.
            defaultStart = DateAdd(DateInterval.Year, CIntFromString(modifier(0)), defaultStart)
            defaultStart = DateAdd(DateInterval.Month, CIntFromString(modifier(1)), defaultStart)
            defaultStart = DateAdd(DateInterval.Day, CIntFromString(modifier(2)), defaultStart)


        End If
        pdbStartDate.Value = defaultStart
    End Sub

    ''' <summary>
    ''' Defaults apply only to new plans and only to empty text boxes, so values already typed or
    ''' loaded are kept.
    ''' </summary>
    Private Sub CheckToSetDefaultMonthsOrAmount()
        Dim defaultMonths As Integer
        Dim defaultAmount As Decimal

        If OpenMode = PlanOpenMode.New Then

            defaultMonths = Globals.Settings.PaymentPlan_DefaultMonths
            defaultAmount = Globals.Settings.PaymentPlan_DefaultPaymentAmount
            ' Default months take precedence; the default payment amount is used only when the
            ' months default is zero or negative.
            If defaultMonths > 0 Then
                If String.IsNullOrWhiteSpace(txtMonths.Text) Then
                    radNumberMonths.Checked = True
                    txtMonths.Text = defaultMonths.ToString
                End If
            Else
                If defaultAmount > 0 Then
                    If String.IsNullOrWhiteSpace(txtPaymentAmount.Text) Then
                        radPaymentAmount.Checked = True
                        txtPaymentAmount.Visible = True
                        txtPaymentAmount.Text = defaultAmount.ToString
                        txtPaymentAmount.Refresh()
                    End If
                End If
            End If

            ugbPaymentInfo.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Works out how the plan's schedule was built and shows it: equal payments are shown as a
    ''' month count, unequal ones as the first payment amount.
    ''' </summary>
    Private Sub LoadSelectedPlanSummary()
        Dim amount As Decimal

        ClearPlanSummary()
        If SelectedPaymentPlan IsNot Nothing Then
            Try
                ' Held True while controls are filled and reset in Finally.
                _planSummaryLoading = True
                If SelectedPaymentPlan.PaymentPlanSchedules Is Nothing _
                        OrElse SelectedPaymentPlan.PaymentPlanSchedules.Count = 0 Then
                    txtMonths.Text = String.Empty
                    txtPaymentAmount.Text = String.Empty
                    txtMonths.Visible = False
                    txtPaymentAmount.Visible = False
                    radNumberMonths.Checked = False
                    radPaymentAmount.Checked = False
                Else
                    ' Example: payments of 100, 100, 100 give months "3"; payments of 150, 150, 50
                    ' give the first amount, formatted as currency, in payment amount mode.
                    amount = SelectedPaymentPlan.PaymentPlanSchedules.First.AmountDue
                    If SelectedPaymentPlan.PaymentPlanSchedules.All(Function(s) s.AmountDue = amount) Then
                        txtMonths.Text = SelectedPaymentPlan.PaymentPlanSchedules.Count.ToString()
                        radNumberMonths.Checked = True
                    Else
                        txtPaymentAmount.Text = SelectedPaymentPlan.PaymentPlanSchedules.First().AmountDue.ToString("C")
                        radPaymentAmount.Checked = True
                    End If
                End If

                If SelectedPaymentPlan.SentToCollections Then
                    chkSentToCollections.Text = String.Format("Sent to Collections ({0}) ({1})", SelectedPaymentPlan.SentToCollectionsDate.ToShortDateString(), FormatCurrency(SelectedPaymentPlan.SentToCollectionsAmount, 2))
                Else
                    chkSentToCollections.Text = "Send to Collections"
                End If

                ' A start date is defaulted only when none is shown; an existing date is left as
                ' it is.
                If pdbStartDate.Value = Nothing OrElse pdbStartDate.Value = DateTime.MinValue Then
                    SetDefaultStartDate()
                End If

                CheckToSetDefaultMonthsOrAmount()
            Finally
                _planSummaryLoading = False
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Buttons and summary controls are set from OpenMode, and custom print options are loaded only
    ''' in Edit mode.
    ''' </summary>
    Private Sub SetControls()
        SetMainControls()
        SetSummaryControls()

        If OpenMode = PlanOpenMode.Edit Then
            LoadCustomPrintOptions()
        End If

        ' The interest rate box is read-only in every mode; black text keeps it readable while
        ' read-only.
        txtInterestRate.ReadOnly = True
        txtInterestRate.ForeColor = Color.Black
    End Sub
    Private Sub SetMainControls()
        ' None allows case changes and adding a plan, New enables everything, and Edit locks all
        ' of these buttons.
        Select Case OpenMode
            Case PlanOpenMode.None
                btnAddCase.Enabled = True
                btnRemoveCase.Enabled = True
                btnSplitPlan.Enabled = False
                btnAddPlan.Enabled = True
                btnRemovePlan.Enabled = False
            Case PlanOpenMode.New
                btnAddCase.Enabled = True
                btnRemoveCase.Enabled = True
                btnSplitPlan.Enabled = True
                btnAddPlan.Enabled = True
                btnRemovePlan.Enabled = True
            Case PlanOpenMode.Edit
                btnAddCase.Enabled = False
                btnRemoveCase.Enabled = False
                btnSplitPlan.Enabled = False
                btnAddPlan.Enabled = False
                btnRemovePlan.Enabled = False
        End Select
    End Sub

    Private Sub SetSummaryControls()
        ' Plan inputs can be changed only in New mode, while sending to collections is enabled
        ' only in Edit mode.
        Select Case OpenMode
            Case PlanOpenMode.None
                txtMonths.ReadOnly = True
                chkApplyInterest.Enabled = False
                chkSentToCollections.Enabled = False
                radNumberMonths.Enabled = False
                radPaymentAmount.Enabled = False
                pdbStartDate.Enabled = False
            Case PlanOpenMode.New
                txtMonths.ReadOnly = False
                chkApplyInterest.Enabled = True
                chkSentToCollections.Enabled = False
                radNumberMonths.Enabled = True
                radPaymentAmount.Enabled = True
                pdbStartDate.Enabled = True
            Case PlanOpenMode.Edit
                txtMonths.ReadOnly = True
                chkApplyInterest.Enabled = False
                chkSentToCollections.Enabled = True
                radNumberMonths.Enabled = False
                radPaymentAmount.Enabled = False
                pdbStartDate.Enabled = False
        End Select
    End Sub

    Private Sub btnAddCase_Click(sender As Object, e As EventArgs) Handles btnAddCase.Click
        AddCasesFromSearch()
    End Sub

    Private Sub btnRemoveCase_Click(sender As Object, e As EventArgs) Handles btnRemoveCase.Click
        ' Removal uses the case last chosen in fgCases, which fgCases_AfterSelChange keeps in
        ' SelectedCase.
        If SelectedCase IsNot Nothing Then
            RemoveCase(SelectedCase.CaseID)
        Else
            MessageBox.Show("Please select a case.", "Case not selected!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Only New and Edit modes save; any other mode closes the window with Cancel.
        If OpenMode = PlanOpenMode.New OrElse OpenMode = PlanOpenMode.Edit Then

            ' Saving is refused while split fees are out of balance, and the window stays open.
            If Splits AndAlso Not ValidSplits Then
                MessageBox.Show("There are split fees that are out of balance. Please correct the fee split amounts and try again.",
                                "Invalid Split Fees!",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Answering No leaves the window open with nothing saved.
            If MessageBox.Show("Do you want to save changes and leave this window?", "Save Changes?", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then

                If PaymentPlans IsNot Nothing Then
                    ' Every plan in the list is saved before the cases are refreshed, so the
                    ' refreshed collections include the saved plans.
                    For Each pPlan As cPaymentPlan In PaymentPlans
                        pPlan.Save()
                    Next

                    ' Each case in _globalCases reloads its plan and plan case lists after the
                    ' save.
                    For Each pCase As cCase In _globalCases.Values
                        pCase.PaymentPlanCases.Refresh()
                        pCase.PaymentPlans.Refresh()
                    Next
                End If
                DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Else
            DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub picCalc_Click(sender As Object, e As EventArgs) Handles picCalc.Click
        ' Equivalent to allowing the forecast unless splits exist and are out of balance.
        If (Splits AndAlso ValidSplits) OrElse Not Splits Then

            Using frm As New frmCalcPaymentPlanAmount
                If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    radPaymentAmount.Checked = True
                    ' The result is written in payment amount mode; for example 1234.5 displays as
                    ' "$1,234.50" before the payments are recalculated.
                    txtPaymentAmount.Text = frm.MonthlyPaymentAmount.ToString("$#,##0.00")
                    CalculateAmountsAndPopulatefgPayments()
                End If
            End Using
        Else
            MessageBox.Show("There are split fees that are out of balance. Please correct these before attempting to forecast payments.",
                            "Unable to Forecast Payments!",
                            MessageBoxButtons.OK)
        End If
    End Sub

    Sub fgCases_AfterSelChange(sender As Object, e As RangeEventArgs) Handles fgCases.AfterSelChange
        Dim row As Row
        Dim pCase As cCase
        Dim rowIndex As Integer

        ' Selection events raised while the case grid is loading are ignored, and SelectedCase
        ' changes only when the row holds a cCase.
        If Not _fgCasesLoading Then
            rowIndex = fgCases.RowSel
            If rowIndex >= 0 AndAlso rowIndex < fgCases.Rows.Count Then
                row = fgCases.Rows(rowIndex)
                If row IsNot Nothing Then
                    pCase = TryCast(row.UserData, cCase)
                    If pCase IsNot Nothing Then SelectedCase = pCase
                End If
            End If
        End If
    End Sub

    Private Sub fgCaseFees_CellButtonClick(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCaseFees.CellButtonClick
        Dim caseFee As cCaseFee = Nothing

        ' The dialog opens only for a row whose UserData is a case fee, and not while the grid is
        ' being disposed.
        If Not fgCaseFees.IsDisposed AndAlso Not fgCaseFees.Disposing AndAlso e.Row >= 0 Then
            caseFee = TryCast(fgCaseFees.Rows(e.Row).UserData, cCaseFee)
            If caseFee IsNot Nothing Then
                Using frm As New frmSelectCaseFeePayee(SelectedPaymentPlan, caseFee)
                    If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                        ' On OK the case fee is saved at once, apart from the plan save done by
                        ' the OK button, and its row is redrawn.
                        caseFee.Save()
                        RefreshRowForFgCaseFees(fgCaseFees.Rows(e.Row))
                    End If
                End Using
            End If
        End If

    End Sub

    Sub fgCaseFees_BeforeEdit(sender As Object, e As RowColEventArgs) Handles fgCaseFees.BeforeEdit
        Dim row As Row
        Dim caseFee As cCaseFee

        If fgCaseFees IsNot Nothing AndAlso Not fgCaseFees.IsDisposed AndAlso Not fgCaseFees.Disposing Then
            row = fgCaseFees.Rows(e.Row)
            If row IsNot Nothing AndAlso row.UserData IsNot Nothing Then
                caseFee = TryCast(row.UserData, cCaseFee)
                If caseFee IsNot Nothing Then
                    ' Column 8 can be edited only when the fee requires a check payee, column 9 is
                    ' never editable, and other columns are not restricted here.
                    Select Case e.Col
                        Case 8
                            e.Cancel = Not (caseFee.RequiresCheckPayeeSelected)
                        Case 9
                            e.Cancel = True
                    End Select
                End If
            End If
        End If
    End Sub

    Sub fgCaseFees_AfterEdit(sender As Object, e As RowColEventArgs) Handles fgCaseFees.AfterEdit
        Dim pFee As cCaseFee = Nothing
        Dim row As Row
        Dim value As Boolean

        row = fgCaseFees.Rows(e.Row)
        ' Editing the check cell in row 0 acts as select-all: its value is copied to column 2 of
        ' every row from 1 down that holds a case fee.
        If e.Row = 0 AndAlso e.Col = 2 Then
            value = CBoolFromObj(row.Item(e.Col))
            For i As Integer = 1 To fgCaseFees.Rows.Count - 1
                row = fgCaseFees.Rows(i)
                pFee = TryCast(row.UserData, cCaseFee)
                If pFee IsNot Nothing Then
                    Dim bSelected As Boolean = CBoolFromObj(row.Item(2))
                    row.Item(2) = value
                    ' Only state changes call the handlers: a row newly checked is selected, and a
                    ' row that was checked is deselected, so fees already in the wanted state get
                    ' no second call.
                    If value AndAlso Not bSelected Then
                        SelectCaseFee(pFee)
                    ElseIf Not value Then
                        If bSelected Then DeselectCaseFee(pFee)
                    End If
                End If
            Next
        Else
            If row.UserData IsNot Nothing Then
                pFee = TryCast(row.UserData, cCaseFee)
                If pFee IsNot Nothing Then
                    ' For a single row, only the check column in column 2 changes the fee's
                    ' selection.
                    Select Case e.Col
                        Case 2
                            If CBoolFromObj(row.Item(e.Col)) Then
                                SelectCaseFee(pFee)
                            Else
                                DeselectCaseFee(pFee)
                            End If
                    End Select
                End If
            End If
        End If
    End Sub

    Public Sub fgPaymentPlans_AfterSelChange(sender As Object, e As RangeEventArgs) Handles fgPaymentPlans.AfterSelChange
        Dim row As Row
        Dim pPlan As cPaymentPlan
        Dim rowIndex As Integer

        ' Plan selection changes are ignored while the plan grid is loading, and only rows holding
        ' a cPaymentPlan change SelectedPaymentPlan.
        If Not _fgPaymentPlansLoading Then
            rowIndex = fgPaymentPlans.RowSel
            If rowIndex >= 0 AndAlso rowIndex < fgPaymentPlans.Rows.Count Then
                row = fgPaymentPlans.Rows(rowIndex)
                If row IsNot Nothing Then
                    pPlan = TryCast(row.UserData, cPaymentPlan)
                    If pPlan IsNot Nothing Then
                        SelectedPaymentPlan = pPlan
                    End If
                End If
            End If
        End If
    End Sub

    Public Sub fgPaymentPlans_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgPaymentPlans.AfterEdit
        If Not _fgPaymentPlansLoading Then
            Dim row As Row
            Dim pPlan As cPaymentPlan
            Dim cbo As ComboBox


            row = fgPaymentPlans.Rows(e.Row)
            If row IsNot Nothing AndAlso row.UserData IsNot Nothing Then
                pPlan = TryCast(row.UserData, cPaymentPlan)
                If pPlan IsNot Nothing Then
                    Select Case e.Col
                        Case 3, 4
                            ' The column's ComboBox editor is tried first and the cell style's
                            ' editor second; if neither is a ComboBox the plan is left unchanged.
                            cbo = TryCast(fgPaymentPlans.Cols.Item(e.Col).Editor, ComboBox)
                            If cbo Is Nothing Then
                                cbo = TryCast(fgPaymentPlans.GetCellStyle(e.Row, e.Col).Editor, ComboBox)
                            End If

                            If cbo IsNot Nothing Then
                                Select Case e.Col
                                    Case 3
                                        ' Column 3 stores both the plan type ID and its displayed
                                        ' text; column 4 stores only the party ID.
                                        pPlan.PaymentPlanTypeID = CIntFromObj(cbo.SelectedValue)
                                        pPlan.PaymentPlanType = cbo.Text
                                    Case 4
                                        pPlan.PartyID = CIntFromObj(cbo.SelectedValue)
                                End Select
                            End If
                    End Select
                End If
            End If
        End If
    End Sub

    Public Sub fgPaymentPlanCaseFeess_AfterEdit(sender As Object, e As RowColEventArgs) Handles fgPaymentPlanCaseFees.AfterEdit
        Dim pPlanCaseFee As cPaymentPlanCaseFee = Nothing
        Dim row As Row

        row = fgPaymentPlanCaseFees.Rows(e.Row)
        If row IsNot Nothing AndAlso row.UserData IsNot Nothing Then
            pPlanCaseFee = TryCast(row.UserData, cPaymentPlanCaseFee)
            If pPlanCaseFee IsNot Nothing Then
                ' Percentage and amount are kept in step: editing column 4 recomputes the amount
                ' from the percentage, and editing column 5 recomputes the percentage from the
                ' amount.
                Select Case e.Col
                    Case 4
                        pPlanCaseFee.Percentage = CDecFromObj(row.Item(4))
                        pPlanCaseFee.UpdateAmountFromPercentage()
                    Case 5
                        pPlanCaseFee.TotalAmount = CDecFromObj(row.Item(5))
                        pPlanCaseFee.UpdatePercentageFromAmount()
                    Case 2
                        ProcessPaymentPlanCaseFeeSelectDeselect(pPlanCaseFee, CBoolFromObj(row.Item(2)))
                End Select

                ' The row is redrawn after the change, so the check column follows the new
                ' percentage.
                RefreshRowForFgPaymentPlanCaseFees(row)

                Dim pIndex = GetSelectedPaymentPlanRowIndex()
                ' Row 0 and indexes outside the grid are skipped, so the plan row is redrawn only
                ' for a valid data row.
                If pIndex > 0 AndAlso pIndex < fgPaymentPlans.Rows.Count Then
                    Dim pRow = fgPaymentPlans.Rows(pIndex)
                    If pRow IsNot Nothing Then
                        RefreshRowForFgPaymentPlans(pRow)
                    End If
                End If
                ' The matching row in the case fee grid is redrawn too, so both grids show the
                ' fee's new values.
                RefreshRowForFgCaseFeesByCaseFeeID(pPlanCaseFee.CaseFeeID)
            End If
        End If
    End Sub

    Private Sub RefreshRowForFgCaseFeesByCaseFeeID(ByVal pCaseFeeID As Integer)
        Dim index As Integer

        index = GetCaseFeeRowIndexByCaseFeeID(pCaseFeeID)
        ' Any index outside 1 to Rows.Count - 1 is ignored, so row 0 and an index with no matching
        ' row change nothing.
        If index > 0 AndAlso index < fgCaseFees.Rows.Count Then
            RefreshRowForFgCaseFees(fgCaseFees.Rows(index))
        End If

    End Sub


End Class
