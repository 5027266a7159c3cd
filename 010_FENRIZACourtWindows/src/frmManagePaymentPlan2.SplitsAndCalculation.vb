' Implements the payment-plan form's logic for splitting fees across several plans, checking
' splits, picking case fees and cases, and building each plan's schedule. AddPaymentPlansForSplit
' spreads each fee over the original plan and new plans that share its reference number and cases.
' It then runs CalculateAmountsForPaymentPlan on each new plan, and that method reads the months,
' amount and start-date controls the form holds. Selection and deselection change plan fees and
' then redraw all three grids, restoring the selected plan row. The mbloading flag is held true
' while a schedule is rebuilt.
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Imports FENRIZALib.Conversion
Imports FENRIZALib.Numbers
Partial Public Class frmManagePaymentPlan2
    Inherits FENRIZA.DradaNo.FENRIZAForm

#Region " Private Methods "

    ''' <summary>
    ''' Splits the selected plan into splitCount plans. The original keeps the rounded-up share of
    ''' every fee, and splitCount minus one new plans take the rest, so each fee's cents still add
    ''' up to its outstanding amount.
    ''' </summary>
    Private Sub AddPaymentPlansForSplit(splitCount As Integer)
        If splitCount <= 1 Then
            Exit Sub
        End If

        Splits = True
        ValidSplits = True
        OpenMode = PlanOpenMode.New

        ' Every plan in the split shares this reference number. A new upper-case GUID is made when
        ' the original has none.
        Dim referenceNumber as String =  SelectedPaymentPlan.ReferenceNumber
        If String.IsNullOrEmpty(referenceNumber) Then
            referenceNumber = System.Guid.NewGuid().ToString().ToUpper()
            SelectedPaymentPlan.ReferenceNumber = referenceNumber
        End If

        Dim caseIDs = SelectedPaymentPlan.PaymentPlanCases.Select(Function(x) x.CaseID).ToList()

        Dim totalManageAmount = (SelectedPaymentPlan.PaymentPlanCaseFees.Sum(Function(x) x.TotalAmount))
        ' Truncated to cents. For example, 100.00 over 3 splits gives 33.33.
        Dim amountPerSplit = Math.Floor(CDbl(totalManageAmount / splitCount) * (10 ^ 2)) / (10 ^ 2)

        ' See if we are outside of +/- $1
        Dim cents As Integer = CInt(((totalManageAmount - (amountPerSplit * splitCount)) * 100) - 1)
        If cents < 0 Then cents = splitCount - 1 ' add cents to original split so it shows up first in list

        Dim defaultPercent As Decimal = 100D / Convert.ToDecimal(splitCount)
        Dim defaultPercentRemainder = 100 - (defaultPercent * splitCount)

        For Each fee As cPaymentPlanCaseFee In SelectedPaymentPlan.PaymentPlanCaseFees
            ' The original plan takes the rounded-up cent share and one-decimal percent. For
            ' 100.00 outstanding and 3 splits that is 33.34 and 33.4%, replacing whatever amounts
            ' the fee had before.
            fee.TotalAmount = CDec(Math.Ceiling(CDbl(fee.CaseFee.EffectiveAmountOutstanding * (defaultPercent / 100)) * (10 ^ 2)) / (10 ^ 2))
            fee.Percentage = CDec(Math.Ceiling(CDbl((fee.TotalAmount / fee.CaseFee.EffectiveAmountOutstanding) * 100) * (10 ^ 1)) / (10 ^ 1))
            fee.AmountOutstanding = fee.TotalAmount
        Next
        Dim index As Integer = 0
        ' Runs splitCount - 1 times, because the original plan already holds one share.
        For i = 0 To splitCount - 2
            Dim tPaymentPlan = New cPaymentPlan(CourtGlobal.Database, CourtGlobal.Globals)
            Dim tPlanNumber = splitCount - 2

            tPaymentPlan.ReferenceNumber = referenceNumber
            tPaymentPlan.Status = "ACTIVE"

            For Each fee As cPaymentPlanCaseFee In SelectedPaymentPlan.PaymentPlanCaseFees
                Dim x = tPaymentPlan.PaymentPlanCaseFees.CreateNew

                x.CaseFeeID = fee.CaseFeeID

                ' While this fee still has cents left after the original's share, new plans round
                ' up like the original. After that they round down, so the fee in the example gets
                ' 33.33 and 33.3%.
                Dim feeCents As Integer = CInt(Math.Round(fee.CaseFee.EffectiveAmountOutstanding * 100) Mod splitCount)
                If i < feeCents - 1 Then
                    x.TotalAmount = CDec(Math.Ceiling(CDbl(fee.CaseFee.EffectiveAmountOutstanding * (defaultPercent / 100)) * (10 ^ 2)) / (10 ^ 2))
                    x.Percentage = CDec(Math.Ceiling(CDbl((x.TotalAmount / fee.CaseFee.EffectiveAmountOutstanding) * 100) * (10 ^ 1)) / (10 ^ 1))
                Else
                    x.TotalAmount = CDec(Math.Floor(CDbl(fee.CaseFee.EffectiveAmountOutstanding * (defaultPercent / 100)) * (10 ^ 2)) / (10 ^ 2))
                    x.Percentage = CDec(Math.Floor(CDbl((x.TotalAmount / fee.CaseFee.EffectiveAmountOutstanding) * 100) * (10 ^ 1)) / (10 ^ 1))
                End If
                x.AmountOutstanding = x.TotalAmount
            Next

            If cents > 0 Then cents -= 1 ' subtract cents for each iteration until it runs out

            ' Each new plan covers the same cases as the original plan.
            For Each caseID In caseIDs
                tPaymentPlan.PaymentPlanCases.CreateNew.CaseID = caseID
            Next

            PaymentPlans.Add(tPaymentPlan)
            ' The schedule is built from the shared months control. The first plan that fills an
            ' empty months box sets the term that later plans reuse.
            CalculateAmountsForPaymentPlan(tPaymentPlan)
            index = index + 1
        Next
        RefreshFgPaymentPlans()
        RefreshFgPaymentPlanCaseFees()
        RefreshFgCaseFees()

        ' If a new payment plan was added by the routine above then ensure the list
        ' does not have scroll bars that cause the right hand grid total not to balance with the left hand grid.
        ' This setting for the mousewheel is what is major cause of this.  If an inadvertent last minute
        ' scroll up by the user bounces the list down then the list has scroll bars whose last entry is not
        ' shown in the visible portion.  This visible portion would be the correct final amount selected to buy in
        ' the fleft hand grid.  If no mouse wheel scroll actions inadvertently moved the list then the last large
        ' plan in the list would be shown and would balance with the left hand grid.  If the above routine
        ' created a new entry at the end of the list then that entry would be selected and would have been
        ' visible without scroll bars.
        ' The code below will auto adjust the view to bounce the list make the last entry visible if needed
        ' and have the last row in the list selected.
        SetSelectedRowForFg(fgPaymentPlans, fgPaymentPlans.Rows.Count - 1)

    End Sub


    ''' <summary>
    ''' Clears ValidSplits if any fee's percentages across the plans of one group do not add up to
    ''' exactly 100, for example 33.4 + 33.3 + 33.3. It redraws the case-fee grid after every check.
    ''' </summary>
    Private Sub ValidateSplitCaseFees()
        ValidSplits = True

        If PaymentPlanGroups IsNot Nothing AndAlso PaymentPlanGroups.Count > 0 Then

            For Each tPlanList As List(Of cPaymentPlan) In PaymentPlanGroups

                Dim tPFs = tPlanList.SelectMany(Function(x) x.PaymentPlanCaseFees)


                ' Groups the fees of all plans in the group by CaseFeeID, so each list holds one
                ' fee's shares across plans.
                Dim tGroups = tPFs.GroupBy(Function(y) y.CaseFeeID).Select(Function(z) z.ToList).ToList

                For Each feeGroup As List(Of cPaymentPlanCaseFee) In tGroups
                    If feeGroup.Sum(Function(x) Math.Round(x.Percentage, 2, MidpointRounding.AwayFromZero)) <> 100 Then ' must round each percentage before summing to get 100% total
                        ValidSplits = False
                    End If
                Next
            Next

        End If

        RefreshFgCaseFees()
    End Sub

    ''' <summary>
    ''' Returns True only when a case is selected, the form is in Undefined or New mode, and the
    ''' user answers Yes. Otherwise it returns False without asking.
    ''' </summary>
    Private Function CheckToAddPlanToCase() As Boolean
        Dim result As Boolean = False
        Dim tSB As Text.StringBuilder
        If SelectedCase IsNot Nothing Then
            If OpenMode = PlanOpenMode.Undefined OrElse OpenMode = PlanOpenMode.New Then
                tSB = New Text.StringBuilder
                If SelectedCase.PaymentPlans.Count() > 0 Then
                    ' A count of 1 reads "a Payment Plan" and a count of 3 reads "3 Payment
                    ' Plans".
                    tSB.AppendLine(String.Format("This case is already a part of {0} Payment Plan{1}.", IIf(SelectedCase.PaymentPlans.Count() = 1, "a", SelectedCase.PaymentPlans.Count()), IIf(SelectedCase.PaymentPlans.Count() > 1, "s", "")))
                Else
                    tSB.AppendLine("This case is not in a Payment Plan.")
                End If
                tSB.AppendLine("Create a new Payment Plan?")
                If ShowPaymentPlanMessageBox(tSB.ToString, "Create Payment Plan?", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                    result = True
                Else
                    result = False
                End If
            End If
        End If

        Return result
    End Function

    ''' <summary>
    ''' Makes a plan first if none exists, so the fee always has a plan to join.
    ''' </summary>
    Private Sub SelectCaseFee(cf As cCaseFee)
        If PaymentPlans.Count = 0 Then
            SelectedPaymentPlan = AddPaymentPlan()
        End If

        ' The row is read before the grids are redrawn so the same plan row can be selected again.
        ' A 0 or a row past the redrawn grid's end is not restored.
        Dim tSelectedPlanRowIndex As Integer = GetSelectedPaymentPlanRowIndex()

        AddFeeToPlan(cf)
        RefreshFgPaymentPlans()
        RefreshFgPaymentPlanCaseFees()
        RefreshFgCaseFees()

        If tSelectedPlanRowIndex > 0 AndAlso tSelectedPlanRowIndex < fgPaymentPlans.Rows.Count Then SetSelectedRowForFg(fgPaymentPlans, tSelectedPlanRowIndex)
    End Sub

    ''' <summary>
    ''' Mirrors SelectCaseFee: it removes the fee from its plan, redraws the grids and restores the
    ''' prior plan row.
    ''' </summary>
    Private Sub DeselectCaseFee(cf As cCaseFee)
        Dim tSelectedPlanRowIndex As Integer = GetSelectedPaymentPlanRowIndex()
        RemoveFeeFromPlan(cf)
        RefreshFgPaymentPlans()
        RefreshFgPaymentPlanCaseFees()
        RefreshFgCaseFees()

        If tSelectedPlanRowIndex > 0 AndAlso tSelectedPlanRowIndex < fgPaymentPlans.Rows.Count Then SetSelectedRowForFg(fgPaymentPlans, tSelectedPlanRowIndex)
    End Sub

    ''' <summary>
    ''' Returns 0 when no plan is selected, and the callers take 0 to mean there is no row to
    ''' restore.
    ''' </summary>
    Private Function GetSelectedPaymentPlanRowIndex() As Integer
        Dim tRow As Integer = 0
        If SelectedPaymentPlan IsNot Nothing Then
            tRow = fgPaymentPlans.Selection.r1
        End If
        Return tRow
    End Function

    ''' <summary>
    ''' Returns the index of the first fgCaseFees row whose UserData is the cCaseFee with this ID.
    ''' It returns 0 for an ID of zero or below, or when no row matches.
    ''' </summary>
    Private Function GetCaseFeeRowIndexByCaseFeeID(caseFeeID As Integer) As Integer
        Dim tRow As Integer = 0
        If caseFeeID > 0 Then
            For Each dr As Row In fgCaseFees.Rows
                If dr.UserData IsNot Nothing Then
                    Dim tCF As cCaseFee = TryCast(dr.UserData, cCaseFee)
                    If tCF IsNot Nothing AndAlso tCF.CaseFeeID = caseFeeID Then
                        tRow = dr.Index
                        Exit For
                    End If
                End If
            Next
        End If
        Return tRow
    End Function

    Private Sub CalculateAmountsForPaymentPlan(ByVal pPaymentPlan As cPaymentPlan)
        Try
            ' mbloading stays true while the schedule is rebuilt. The Finally block resets it even
            ' on the early exit or an exception.
            mbloading = True
            If pPaymentPlan IsNot Nothing Then
                Dim tCase As cCase = Nothing
                Dim pDecPayAmount As Decimal = 0D
                Dim pIntMonths As Integer = CIntFromString(txtMonths.Text)
                Dim pDecDefaultPayAmount As Decimal = 0D
                Dim pDateFirstDueDate As DateTime
                Dim pCaseIDs As List(Of Integer)

                If radNumberMonths.Checked Then
                    ' An empty, non-numeric or zero months value is replaced with a term based on
                    ' the plan total, but only when no default month count is set. For example,
                    ' 750 gives 12 months, 4000 gives 48 and 4000.01 gives 60.
                    If txtMonths.Text.Length = 0 OrElse Not IsPureNumeric(txtMonths.Text) OrElse CIntFromObj(txtMonths.Text) = 0 Then
                        pDecPayAmount = pPaymentPlan.PaymentPlanCaseFees.TotalAmount
                        If CourtGlobal.Globals.Settings.PaymentPlan_DefaultMonths = 0 Then
                            Select Case pDecPayAmount
                                Case Is <= 500
                                    txtMonths.Text = "6"
                                Case Is <= 1000
                                    txtMonths.Text = "12"
                                Case Is <= 2000
                                    txtMonths.Text = "24"
                                Case Is <= 3000
                                    txtMonths.Text = "36"
                                Case Is <= 4000
                                    txtMonths.Text = "48"
                                Case Is > 4000
                                    txtMonths.Text = "60"
                            End Select
                        End If
                        pIntMonths = CIntFromString(txtMonths.Text)
                    End If
                ElseIf radPaymentAmount.Checked Then
                    ' Payment-amount mode uses months = 0 and the parsed monthly amount. "$125.50"
                    ' parses as 125.50 once the dollar sign is stripped.
                    pIntMonths = 0
                    If txtPaymentAmount.Text.Length = 0 OrElse Not Decimal.TryParse(txtPaymentAmount.Text.Replace("$", ""), pDecDefaultPayAmount) Then
                        MessageBox.Show("Please enter a valid amount to pay each month.", "Cannot Calculate", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' On a bad amount, the old schedule is left in place because the Clear
                        ' below is never reached.
                        Exit Sub
                    End If
                End If
                pDateFirstDueDate = pdbStartDate.Value
                ' An unset start-date picker falls back to the database's current date and time.
                If pDateFirstDueDate = Nothing Then pDateFirstDueDate = CourtGlobal.Database.GetCurrentDateTime()
                pCaseIDs = New List(Of Integer)
                For tRow As Integer = fgCases.Rows.Fixed To fgCases.Rows.Count - 1
                    tCase = TryCast(fgCases.Rows(tRow).UserData, cCase)
                    If tCase IsNot Nothing Then
                        If Not pCaseIDs.Contains(tCase.CaseID) Then
                            pCaseIDs.Add(tCase.CaseID)
                        End If
                    End If
                Next
                ' Old schedule rows are cleared before the forecast is turned into the new
                ' schedule collection.
                pPaymentPlan.PaymentPlanSchedules.Clear()
                Dim tpp As cPaymentPlanForecast = pPaymentPlan.ForecastPayments2(pIntMonths, pDecDefaultPayAmount, pDateFirstDueDate) '1/5/12 changed to forecast2
                pPaymentPlan.SetPaymentPlanScheduleCollectionFromForecast(tpp)
            End If
        Catch
            Throw
        Finally
            mbloading = False
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the selected plan's schedule and then redraws the schedule grid that shows it.
    ''' </summary>
    Private Sub CalculateAmountsAndPopulatefgPayments()
        CalculateAmountsForPaymentPlan(SelectedPaymentPlan)
        RefreshFgSchedule()
    End Sub

    ''' <summary>
    ''' Opens the case search as a modal list with multi-select and adds each chosen case. The cases
    ''' grid is redrawn whether or not OK was pressed.
    ''' </summary>
    Private Sub AddCasesFromSearch()
        Using tForm As New frmSearchCase(Nothing)
            tForm.SelectType = Infragistics.Win.UltraWinGrid.SelectType.Extended
            tForm.ListMode = True
            If tForm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                For Each caseID In tForm.SelectedCases
                    AddCase(caseID)
                Next
            End If
        End Using
        RefreshFgCases()
    End Sub

    ''' <summary>
    ''' Returns True only in Undefined or New mode when the user answers Yes. The prompt names the
    ''' case number and how many plans already hold it.
    ''' </summary>
    Private Function CheckToAddCase(ByVal pCase As cCase) As Boolean
        Dim result As Boolean = False
        Dim tSB As Text.StringBuilder
        If OpenMode = PlanOpenMode.Undefined OrElse OpenMode = PlanOpenMode.New Then
            tSB = New Text.StringBuilder
            If pCase.PaymentPlans.Count() > 0 Then
                tSB.AppendLine(String.Format("Case {0} is already a part of {1} Payment Plan{2}.", pCase.CaseNumber, IIf(pCase.PaymentPlans.Count() = 1, "a", pCase.PaymentPlans.Count()), IIf(pCase.PaymentPlans.Count() > 1, "s", "")))
            Else
                tSB.AppendLine(String.Format("Case {0} is not associated to a Payment Plan.", pCase.CaseNumber))
            End If
            tSB.AppendLine("Create a new Payment Plan?")
            If ShowPaymentPlanMessageBox(tSB.ToString, "Create Payment Plan?", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                result = True
            Else
                result = False
            End If
        End If
        Return result
    End Function

    ''' <summary>
    ''' Case IDs already in _globalCases are ignored. A new case is added only when it opens and the
    ''' user confirms, but the responsible-party style is reapplied for any new ID.
    ''' </summary>
    Private Sub AddCase(ByVal caseID As Integer)
        If Not _globalCases.ContainsKey(caseID) Then
            Dim tCase As cCase = CourtGlobal.Globals.OpenGlobalCase(caseID)
            If tCase IsNot Nothing AndAlso CheckToAddCase(tCase) Then
                _globalCases.Add(tCase.CaseID, tCase)
            End If
            SetStyleForPaymentPlanResponsibleParty()
        End If
    End Sub

#End Region

End Class
