' Fills and refreshes four C1FlexGrid grids on the payment plan form: cases, the selected case's
' fees, payment plans and payment plan case fees. Each grid follows one path: Refresh clears the
' grid and calls Load, Load adds a row per business object through AddFgRow, and a RefreshRow
' method reads that object back from row.UserData and writes its cells. Each shown Load sets its
' loading flag for the whole load and resets it in Finally, even when the load throws. The grids
' share form state: _globalCases, PaymentPlans, SelectedCase and SelectedPaymentPlan.
Imports FENRIZA.Core
Imports FENRIZA.Court.Windows.CourtGlobal
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Business.Logic
Imports FENRIZA.SharedRemoting
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinToolbars
Imports FENRIZA.Court.Migration

Partial Public Class frmManagePaymentPlan2
  Inherits FENRIZA.DradaNo.FENRIZAForm

#Region " Windows Form Designer generated code "

#End Region

#Region "Methods"

  ''' <summary>
  ''' Does nothing when caseID is not in _globalCases. Removal is allowed when there are no plans,
  ''' no plan cases, or the case is in no plan. Otherwise it is allowed only when none of the plan
  ''' case fees for this case has a TotalAmount above zero; in that case a warning is shown and
  ''' nothing changes.
  ''' </summary>
  Private Sub RemoveCase(caseID As Integer)
    If _globalCases.ContainsKey(caseID) Then
      Dim removeCase As Boolean = False

      If PaymentPlans IsNot Nothing AndAlso PaymentPlans.Count > 0 Then
        Dim PaymentPlanCases As List(Of cPaymentPlanCase) = PaymentPlans.SelectMany(Function(x) x.PaymentPlanCases).ToList
        If PaymentPlanCases.Count > 0 Then
          If Not PaymentPlanCases.Select(Function(x) x.CaseID).Contains(caseID) Then
            removeCase = True
          Else
            ' For example, if case 7's plan fees have TotalAmounts 0 and 0, removeCase is True; if
            ' one of them is 25.00, removeCase is False.
            Dim selectedCaseFees As List(Of cPaymentPlanCaseFee) = PaymentPlans.SelectMany(
            Function(x) x.PaymentPlanCaseFees).Where(Function(y) y.CaseFee.CaseID = caseID).ToList
            removeCase = Not selectedCaseFees.Any(Function(x) x.TotalAmount > 0)
          End If
        Else
          removeCase = True
        End If
      Else
        removeCase = True
      End If

      If removeCase Then
        _globalCases.Remove(caseID)

        If PaymentPlans IsNot Nothing AndAlso PaymentPlans.Count > 0 Then
          ' Only plans with at least one plan case are stripped, so a plan with no plan cases
          ' keeps any fees of this case.
          For Each pp As cPaymentPlan In PaymentPlans.Where(Function(x) x.PaymentPlanCases IsNot Nothing AndAlso x.PaymentPlanCases.Count > 0)
            ' ToList takes a copy of the matches, so removing them from pp.PaymentPlanCaseFees
            ' does not change the collection being looped over.
            Dim appFeesToRemove As List(Of cPaymentPlanCaseFee) = pp.PaymentPlanCaseFees.Where(Function(y) y.CaseFee.CaseID = caseID).ToList
            If (Not appFeesToRemove Is Nothing) AndAlso appFeesToRemove.Count > 0 Then
              For Each paymentPlanCaseFee As cPaymentPlanCaseFee In appFeesToRemove
                pp.PaymentPlanCaseFees.Remove(paymentPlanCaseFee)
              Next
            End If
            'If we are removing a case from the payment plan then we want to remove the payment plan case 
            Dim paymentPlanCase As cPaymentPlanCase = pp.PaymentPlanCases.FirstOrDefault(Function(p) p.CaseID = caseID)
            If paymentPlanCase IsNot Nothing Then
              pp.PaymentPlanCases.Remove(paymentPlanCase)
            End If

          Next
          RefreshFgPaymentPlanCaseFees()
        End If
        ' Clearing the selection first lets LoadFgCases select the first remaining case when the
        ' grid is reloaded.
        If SelectedCase.CaseID = caseID Then
          SelectedCase = Nothing
        End If
        RefreshFgCases()
      Else
        MessageBox.Show("There are case fees selected for the case you are trying to remove. Please deselect the related case fees and try again.", "Unable to remove case!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
      End If

    End If
  End Sub

#Region "fgCases"

  Private Sub RefreshFgCases()
    ClearFg(Me.fgCases)
    LoadFgCases()
  End Sub

  Private Sub LoadFgCases()
    Try
      Me._fgCasesLoading = True
      If _globalCases IsNot Nothing AndAlso _globalCases.Count > 0 Then
        For Each cse As cCase In _globalCases.Values
          AddFgCasesRow(cse)
          ' Only the first case found while SelectedCase is empty becomes selected, so an existing
          ' selection is kept.
          If SelectedCase Is Nothing Then
            SelectedCase = cse
          End If
        Next
      End If
      Me.fgCases.AutoSizeCols()
    Catch ex As Exception
      CourtGlobal.ShowError(ex, "")
    Finally
      Me._fgCasesLoading = False
    End Try
  End Sub

  Private Sub AddFgCasesRow(pCase As cCase)
    Dim row As C1.Win.C1FlexGrid.Row = AddFgRow(Me.fgCases, pCase)
    RefreshRowForFgCases(row)
  End Sub

  Private Sub RefreshRowForFgCases(row As C1.Win.C1FlexGrid.Row)
    If row Is Nothing Then Return

    ' Rows whose UserData is not a cCase are left untouched.
    Dim appCase As cCase = TryCast(row.UserData, cCase)
    If appCase Is Nothing Then Return

    'Update Case Row:
    row(1) = appCase.CaseID
    row(2) = appCase.CaseNumber
    row(3) = appCase.FirstDefendantID
    row(4) = appCase.FirstDefendantName
    row(5) = appCase.TotalAmountOutstanding
    row(6) = appCase.CaseStatus
  End Sub

#End Region

#Region "fgCaseFees"

  ''' <summary>
  ''' Shows a fee that is in no plan, saved or unsaved, and also a fee that is in the selected plan.
  ''' A fee held only by another plan is hidden, so it cannot be put into two plans from this grid.
  ''' </summary>
  Private Function ShowCaseFeeInGrid(cf As cCaseFee) As Boolean
		Dim showFee As Boolean = True
		showFee = Not CaseFeeHasPaymentPlanCaseFees(cf)
		If Not showFee Then
			If SelectedPaymentPlan IsNot Nothing Then
				showFee = SelectedPaymentPlan.PaymentPlanCaseFees.FirstOrDefault(Function(x) x.CaseFeeID.Equals(cf.CaseFeeID)) IsNot Nothing
			End If
		End If

		Return showFee
  End Function

	''' <summary>
	''' Saved assignments are checked first, and the in-memory plans are searched only when the fee
	''' has none.
	''' </summary>
	Private Function CaseFeeHasPaymentPlanCaseFees(cf As cCaseFee) As Boolean
		Dim retval As Boolean = False

		'See if case fees are already assigned to payment plans
		retval = cf.HasPaymentPlanCaseFees()
		If Not retval Then
			retval = CaseFeeHasUnsavedPaymentPlanCaseFees(cf)
		End If

		Return retval
	End Function

	Private Function CaseFeeHasUnsavedPaymentPlanCaseFees(cf As cCaseFee) As Boolean
		' True when any plan in PaymentPlans holds a plan case fee with this CaseFeeID.
		Return PaymentPlans.Where(Function(x) x.PaymentPlanCaseFees.FirstOrDefault(Function(y) y.CaseFeeID = cf.CaseFeeID) IsNot Nothing).Count > 0
	End Function

  Private Sub SetCaseFeePayeeVisibility()
    ' Columns 8 and 9 hold the display and check payee names written in RefreshRowForFgCaseFees.
    Me.fgCaseFees.Cols.Item(8).Visible = Globals.Settings.GeneratePaymentPlanPayeeChecks
    Me.fgCaseFees.Cols.Item(9).Visible = Globals.Settings.GeneratePaymentPlanPayeeChecks
  End Sub

  Private Sub RefreshFgCaseFees()
    ClearFg(Me.fgCaseFees)
    LoadFgCaseFees()
  End Sub

  Private Sub LoadFgCaseFees()
    ' Skips the load when the grid is being torn down, so no rows are added to a disposed control.
    If Me.fgCaseFees.IsDisposed OrElse Me.fgCaseFees.Disposing Then Exit Sub

    Try
      Me._fgCaseFeesLoading = True
      ' A ComboList of "..." gives the payee cells an ellipsis button, and CellButtonImage sets
      ' the image drawn on that button.
      Me.fgCaseFees.Cols.Item(8).ComboList = "..."
      Me.fgCaseFees.Cols.Item(8).AllowEditing = True
      Me.fgCaseFees.Cols.Item(9).ComboList = "..."
      Me.fgCaseFees.Cols.Item(9).AllowEditing = True
      Me.fgCaseFees.CellButtonImage = My.Resources.Menu_Edit_16
      If SelectedCase IsNot Nothing Then
        ' Fees with nothing outstanding are never listed.
        For Each cf As cCaseFee In SelectedCase.CaseFees.Where(Function(x) x.EffectiveAmountOutstanding > 0).ToList
					If ShowCaseFeeInGrid(cf) Then
						AddFgCaseFeesRow(cf)
					End If
				Next
      End If
    Catch ex As Exception
      CourtGlobal.ShowError(ex, "")
    Finally
      Me._fgCaseFeesLoading = False
    End Try
  End Sub

  Private Sub RefreshRowForFgCaseFees(row As C1.Win.C1FlexGrid.Row)
    If row Is Nothing Then Return

    Dim currentFee As cCaseFee = TryCast(row.UserData, cCaseFee)
    If currentFee Is Nothing Then Return

    'Update CaseFee Row:
    row(3) = currentFee.FeeCode
    row(4) = currentFee.FeeShortDescription
    row(5) = currentFee.EffectiveAmountOutstanding

    'Get PaymentPlanCaseFees for case and calculate payment percentage
    Dim pcpText As String = "0%"
    If PaymentPlans IsNot Nothing AndAlso PaymentPlans.Count > 0 Then
      Dim paymentPlanCaseFees As List(Of cPaymentPlanCaseFee) = Me.PaymentPlans.SelectMany(Function(x) x.PaymentPlanCaseFees).Where(Function(f) f.CaseFeeID.Equals(currentFee.CaseFeeID)).ToList
      If paymentPlanCaseFees IsNot Nothing AndAlso paymentPlanCaseFees.Count > 0 Then
        ' pcp is the percentage of this fee covered across all plans, rounded to a whole number.
        Dim pcp As Decimal = Math.Round(paymentPlanCaseFees.Sum(Function(y) y.Percentage), 0, MidpointRounding.AwayFromZero)
        Dim totalAmt As Decimal = Math.Round(paymentPlanCaseFees.Sum(Function(z) z.TotalAmount), 2, MidpointRounding.AwayFromZero)
        ' singleCycle is True when the summed plan amounts differ from the outstanding amount of
        ' the fee behind the first plan case fee.
        Dim singleCycle As Boolean = totalAmt <> paymentPlanCaseFees.FirstOrDefault.CaseFee.EffectiveAmountOutstanding

        If pcp = 100D Then
          'Single-cycle Payment Plan Case Fees allow for 100% on each Payment Plan Case Fee
          If singleCycle Then
            ' For example, percentages summing to 99.6 round to 100. If their amounts total 99.60
            ' against an outstanding 100.00, pcp is recalculated to two places as 99.6, so the fee
            ' shows 99.6% with the Delete image instead of the Check.
            pcp = Math.Round(paymentPlanCaseFees.Sum(Function(y) y.Percentage), 2, MidpointRounding.AwayFromZero)
          End If
        End If
        pcpText = String.Format("{0}%", pcp)

        ' Column 6 shows the Check image at exactly 100%, the Delete image for a partial share,
        ' and no image at 0%.
        If pcp = 100D Then
          Me.fgCaseFees.SetCellImage(row.Index, 6, My.Resources.Check_16)
        ElseIf (pcp <> 100D AndAlso pcp <> 0D) Then
          Me.fgCaseFees.SetCellImage(row.Index, 6, My.Resources.Delete_16)
        Else
          Me.fgCaseFees.SetCellImage(row.Index, 6, Nothing)
        End If
      Else
        Me.fgCaseFees.SetCellImage(row.Index, 6, Nothing)
      End If
    End If
    row(6) = pcpText
    row(7) = currentFee.EffectiveDate
    If SelectedPaymentPlan IsNot Nothing Then
      ' Column 2 is checked when the fee is part of the selected plan.
      row(2) = (SelectedPaymentPlan.PaymentPlanCaseFees.Select(Function(x) x.CaseFeeID).Contains(currentFee.CaseFeeID))
    Else
      row(2) = False
    End If

    ' Fees that need no check payee get the DoNotSelectPayee style on both payee cells.
    If Not currentFee.RequiresCheckPayeeSelected Then
      Me.fgCaseFees.SetCellStyle(row.Index, 9, "DoNotSelectPayee")
      Me.fgCaseFees.SetCellStyle(row.Index, 8, "DoNotSelectPayee")
    End If

    row(9) = currentFee.CheckPayeePartyDisplayName
    row(8) = currentFee.DisplayPayeePartyDisplayName

    For Each col As C1.Win.C1FlexGrid.Column In Me.fgCaseFees.Cols
      ' Every column except column 4, the short description, is sized to its content after each
      ' row refresh.
      If col.Index <> 4 Then
        Me.fgCaseFees.AutoSizeCol(col.Index)
      End If
    Next
  End Sub

  Private Sub AddFgCaseFeesRow(pCaseFee As cCaseFee)
    Dim row As C1.Win.C1FlexGrid.Row = AddFgRow(Me.fgCaseFees, pCaseFee)
    RefreshRowForFgCaseFees(row)
  End Sub

#End Region

#Region "fgPaymentPlans"

  Private Sub RefreshFgPaymentPlans()
    ClearFg(Me.fgPaymentPlans)
    LoadFgPaymentPlans()
  End Sub

  Private Sub LoadFgPaymentPlans()
    Try
      Me._fgPaymentPlansLoading = True
      If PaymentPlans IsNot Nothing AndAlso PaymentPlans.Count > 0 Then
        For Each paymentPlan As cPaymentPlan In PaymentPlans
          AddRowForFgPaymentPlans(paymentPlan)
          ' As with cases, only the first plan loaded while none is selected becomes
          ' SelectedPaymentPlan.
          If SelectedPaymentPlan Is Nothing Then
            SelectedPaymentPlan = paymentPlan
          End If
        Next
      End If
      Me.fgPaymentPlans.AutoSizeCols()
    Catch ex As Exception
      CourtGlobal.ShowError(ex, "")
    Finally
      Me._fgPaymentPlansLoading = False
    End Try
  End Sub

  Private Sub AddRowForFgPaymentPlans(paymentPlan As cPaymentPlan)
    Dim row As C1.Win.C1FlexGrid.Row = AddFgRow(Me.fgPaymentPlans, paymentPlan)
    RefreshRowForFgPaymentPlans(row)
  End Sub

  Private Sub RefreshRowForFgPaymentPlans(row As C1.Win.C1FlexGrid.Row)
    If row Is Nothing Then Exit Sub

    Dim pPaymentPlan As cPaymentPlan = TryCast(row.UserData, cPaymentPlan)
    If pPaymentPlan Is Nothing Then Exit Sub

    'Update PaymentPlan Row:
    SetStyleForPaymentPlanType(pPaymentPlan, row.Index)

    ' The plan ID is written to both column 1 and column 2.
    row(1) = pPaymentPlan.PaymentPlanID
    row(2) = pPaymentPlan.PaymentPlanID
    row(8) = pPaymentPlan.ReferenceNumber
    ' The type name is looked up only for a positive type ID; otherwise column 3 is left as it is.
    If pPaymentPlan.PaymentPlanTypeID > 0 Then
      row(3) = Globals.PaymentPlanTypes.Item(pPaymentPlan.PaymentPlanTypeID).PaymentPlanType
    End If
    If pPaymentPlan.PartyID > 0 Then
      'Display party per PaymentPlan.PartyID from PayPlanCases
      row(4) = cParty.GetPartyDisplayName(pPaymentPlan.PartyID)
    Else
      ' With no party on the plan, the first data row of fgCases supplies the first defendant.
      ' That defendant's ID is also written back into pPaymentPlan.PartyID, so this depends on
      ' fgCases being loaded before the plans grid.
      If fgCases.Rows.Count > fgCases.Rows.Fixed Then
        Dim aCase As cCase = TryCast(CType(fgCases.Rows(fgCases.Rows.Fixed), C1.Win.C1FlexGrid.Row).UserData, cCase)
        If aCase IsNot Nothing AndAlso aCase.FirstDefendant IsNot Nothing Then
          row(4) = aCase.FirstDefendantName
          pPaymentPlan.PartyID = aCase.FirstDefendantID
        End If
      End If
    End If
    row(5) = pPaymentPlan.TotalAmount
    row(6) = pPaymentPlan.AmountPaid
    ' Column 7 shows how many schedules the plan has.
    row(7) = pPaymentPlan.PaymentPlanSchedules.Count
  End Sub

#End Region

#Region "fgPaymentPlanCaseFees"

  ''' <summary>
  ''' Same clear-then-load pattern as the other grids, used after RemoveCase strips fees from the
  ''' plans.
  ''' </summary>
  Private Sub RefreshFgPaymentPlanCaseFees()
    ClearFg(Me.fgPaymentPlanCaseFees)
    LoadFgPaymentPlanCaseFees()
  End Sub

#End Region

#End Region

End Class
