' Handles the payment plan form's grid column layouts, fee selection percentages, plan add, split
' and remove buttons, schedule inputs, and closing and disposal. Each schedule text box marks
' itself dirty on TextChanged, unless the form is loading, and recalculates the schedule once on
' Validated before clearing its flag. Fee selection rewrites Percentage on one or more
' cPaymentPlanCaseFee objects and then recomputes their amounts from it. Case objects gathered in
' _globalCases are closed through CourtGlobal when the form is disposed.
Option Strict On

Imports FENRIZA.Court.Windows.InterProcessCommunication
Imports FENRIZA.DradaNo
Imports FENRIZA.SharedRemoting
Imports C1.Win.C1FlexGrid

Partial Public Class frmManagePaymentPlan2
    Inherits FENRIZAForm

#Region "Constants"

    ''' <summary>
    ''' Column indexes for the plan's fee grid; index 0 is the grid's fixed column, so data columns
    ''' start at 1.
    ''' </summary>
    Private Enum ePaymentPlanCaseFeeCol As Integer
        Fixed = 0
        PaymentPlanCaseFeeID
        [Select]
        FeeCode
        ResponsiblePercent
        ResponsibleAmount
        AmountPaid
        AmountOutstanding
    End Enum

    ''' <summary>
    ''' Column indexes for the payment plan grid, with the fixed column at 0.
    ''' </summary>
    Private Enum ePaymentPlanCol As Integer
        Fixed = 0
        PaymentPlanID
        ContractNumber
        PlanType
        ResponsibleParty
        TotalAmount
        AmountPaid
        Payments
        ReferenceNumber
    End Enum

    ''' <summary>
    ''' Column indexes for the payment schedule grid, with the fixed column at 0.
    ''' </summary>
    Private Enum ePaymentPlanScheduleCol As Integer
        Fixed = 0
        DueDate
        AmountDue
        AmountPaid
    End Enum

    ''' <summary>
    ''' Column indexes for the case fee grid, with the fixed column at 0.
    ''' </summary>
    Private Enum eCaseFeeCol As Integer
        Fixed = 0
        CaseFeeID
        [Select]
        FeeCode
        Description
        AmountOutstanding
        PlanAllocated
        EffectiveDate
        DisplayPayeeParty
        CheckPayeeParty
    End Enum

    ''' <summary>
    ''' TotalAmountOutstanding is implicitly 5 and Status is explicitly 5, so both names refer to
    ''' the same column index.
    ''' </summary>
    Private Enum eCaseCol As Integer
        Fixed = 0
        CaseID
        CaseNumber
        DefendantID
        DefendantName
        TotalAmountOutstanding
        Status = 5
    End Enum

    ''' <summary>
    ''' Undefined has the same value as None (0), so a test against either gives the same result.
    ''' </summary>
    Private Enum PlanOpenMode
        None
        Edit
        [New]
        Undefined = None
    End Enum

#End Region

#Region "Fields"

#End Region

#Region "Designer Fields"

#End Region

#Region "Methods"

#Region "Checkbox Methods"

    ''' <summary>
    ''' Sets ppcf's percentage when its checkbox changes. When the selected plan has a reference
    ''' number, every fee with the same CaseFeeID across all plans sharing that number is gathered.
    ''' A positive total for those fees marks a distributed plan, where shares are rebalanced
    ''' against each other. Otherwise a selected fee gets 100 and a cleared fee gets 0.
    ''' </summary>
    Private Sub ProcessPaymentPlanCaseFeeSelectDeselect(ByVal ppcf As Business.cPaymentPlanCaseFee, ByVal checked As Boolean)
        Dim PercentCap As Decimal = 0

        Dim bIsDistribuatedPlan As Boolean = False 'used to determine if we have a distributed plan where it's allowed to have multiple fees with different person/entities
        Dim dCurrentPercent As Decimal = ppcf.Percentage 'capture current Percent on ppcf.  Prior Value before change
        Dim dOthersPercent As Decimal = 0

        Dim dPercOther1 As Decimal = 0

        Dim lastIndex As Integer = 0
        Dim paymentPlanCaseFees As List(Of Business.cPaymentPlanCaseFee) = Nothing

        ' Payment Plan CRUD operations in SplitPlan mode cause issues
        If Not String.IsNullOrWhiteSpace((SelectedPaymentPlan.ReferenceNumber)) Then
            ' Flattens the fees of every plan with the selected plan's reference number and keeps
            ' only those for the same case fee. With no reference number the list stays Nothing.
            paymentPlanCaseFees = (From ppc In (From pp In PaymentPlans Where (pp.ReferenceNumber = SelectedPaymentPlan.ReferenceNumber) Select fees = pp.PaymentPlanCaseFees).SelectMany(Function(c) c)
                                   Where ppc.CaseFeeID = ppcf.CaseFeeID).ToList()
            dPercOther1 = (From ppcf2 In paymentPlanCaseFees Select ppcf2.Percentage).Sum()

            ' A total of 0 is not treated as distributed, so the plain 0 or 100 behaviour applies.
            If dPercOther1 > 0 Then
                bIsDistribuatedPlan = True  'we have multiple fees with assignment to different commData records (persons/entities)
                'if you are removing a fee with Split DesignIndicator set and you payment Plan has other fees with a value > 0
                'then you want to increase those percentages
                lastIndex = (paymentPlanCaseFees.Count() - 1)
                ' The other fees' share is the total minus this fee's percentage before the
                ' change.
                dOthersPercent = dPercOther1 - dCurrentPercent
            End If
        End If

        If checked Then
            'select logic
            If bIsDistribuatedPlan Then
                ' Example: if the other fees hold 70, this fee is capped at 30.
                Dim pctRemaining As Decimal = 100 - dOthersPercent

                If pctRemaining > 0 Then

                    PercentCap = pctRemaining
                Else
                    'pct remaining < 0 meaning "over allocated"
                    Dim equalDivisor As Decimal = 100 / System.Convert.ToDecimal(lastIndex + 1)  'trying to get us to 100% again

                    ' When the others already hold 100 or more, every listed fee is reset to an
                    ' equal share. With three listed fees each gets 100/3, and ppcf gets the same
                    ' value through PercentCap.
                    If Not paymentPlanCaseFees Is Nothing Then
                        For Each ppc As Business.cPaymentPlanCaseFee In paymentPlanCaseFees


                            ppc.Percentage = equalDivisor
                            ppc.UpdateAmountFromPercentage()
                        Next
                    End If

                    PercentCap = equalDivisor
                End If
            Else
                'not distributed plan normal functionality
                PercentCap = 100
            End If
        Else
            'deselect logic
            'we are unchecking
            If bIsDistribuatedPlan Then
                ' Requiring lastIndex > 0 prevents division by zero when only one fee is listed.
                ' The removed share is split over count minus one.
                If dCurrentPercent > 0 AndAlso lastIndex > 0 Then
                    Dim equalDivisor As Decimal = dCurrentPercent / System.Convert.ToDecimal(lastIndex)  'trying to get us to 100% again

                    If Not paymentPlanCaseFees Is Nothing Then
                        For Each ppc As Business.cPaymentPlanCaseFee In paymentPlanCaseFees

                            ' Every listed fee gets the increment, and ppcf is then forced to 0
                            ' below. Example: for 50/30/20 with the 20 fee cleared, the increment
                            ' is 10, giving 60/40/0.
                            ppc.Percentage = (ppc.Percentage + equalDivisor)
                            ppc.UpdateAmountFromPercentage()
                        Next
                    End If

                End If
            End If
            ' A cleared fee always ends at 0, whether or not the plan is distributed.
            PercentCap = 0
        End If

        ' The amount is recomputed from the new percentage so that both values stay in step.
        ppcf.Percentage = PercentCap
        ppcf.UpdateAmountFromPercentage()
    End Sub

#End Region

#Region "Button Methods"

    ''' <summary>
    ''' Splitting needs a selected plan and a Yes answer. AddPaymentPlansForSplit then receives the
    ''' validated count.
    ''' </summary>
    Private Sub btnSplitPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSplitPlan.Click
        If SelectedPaymentPlan IsNot Nothing Then
            Dim dr As DialogResult = ShowPaymentPlanMessageBox("Do you want to split the selected Payment Plan?", "Split Payment Plan?", MessageBoxButtons.YesNo)

            If dr = DialogResult.Yes Then
                Dim validInput As Boolean = False
                Dim splitCount As Integer = 0

                ' Asks again until the input parses as an integer above 1, or stops when the
                ' prompt is cancelled or left empty, so the check below can still fail.
                Do Until validInput
                    Dim splitStr As String = ShowPaymentPlanInputBox("How many Payment Plans would you like to split to?", "Split Payment Responsibility")

                    If String.IsNullOrEmpty(splitStr) Then Exit Do

                    If Integer.TryParse(splitStr, splitCount) AndAlso splitCount > 1 Then
                        validInput = True
                    Else
                        MessageBox.Show("Please enter an integer value greater than 1 for the number of responsible parties to split to.", "Invalid input detected!",
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                Loop

                ' A failed parse sets splitCount to 0 and a rejected value stays at 1 or less, so
                ' a cancelled prompt never triggers a split.
                If splitCount > 1 Then
                    AddPaymentPlansForSplit(splitCount)
                End If
            End If
        Else
            ShowPaymentPlanMessageBox("Please select a Payment Plan to split.", "No Payment Plan Selected!", MessageBoxButtons.OK)
        End If
    End Sub

    ''' <summary>
    ''' After adding, the plan grid is rebuilt and its last row is selected.
    ''' </summary>
    Private Sub btnAddPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddPlan.Click
        Dim dr As DialogResult = ShowPaymentPlanMessageBox("Do you want to add a Payment Plan?", "Add Payment Plan?", MessageBoxButtons.YesNo)

        If dr = DialogResult.Yes Then
            AddPaymentPlan()
            RefreshFgPaymentPlans()
            SetSelectedRowForFg(fgPaymentPlans, (fgPaymentPlans.Rows.Count - 1))
        End If
    End Sub

    ''' <summary>
    ''' Unlike the split button, this does nothing and shows no message when no plan is selected.
    ''' </summary>
    Private Sub btnRemovePlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemovePlan.Click
        If SelectedPaymentPlan IsNot Nothing Then
            Dim dr As DialogResult = ShowPaymentPlanMessageBox("Do you want to delete the selected Payment Plan?", "Delete Payment Plan?", MessageBoxButtons.YesNo)

            If dr = DialogResult.Yes Then
                PaymentPlans.Remove(SelectedPaymentPlan)
                Me.SelectedPaymentPlan = Nothing
                Me.RefreshFgPaymentPlans()
                Me.RefreshFgCaseFees()
            End If
        End If
    End Sub

#End Region

#Region "Radio Button and TextBox Methods"

    ''' <summary>
    ''' Clearing the hidden box stops a stale month count from being used. The clear also fires
    ''' TextChanged, which marks the box dirty unless the form is loading.
    ''' </summary>
    Private Sub radNumberMonths_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radNumberMonths.CheckedChanged
        txtMonths.Visible = radNumberMonths.Checked

        If Not radNumberMonths.Checked Then
            txtMonths.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Same show-and-clear pattern as the months option, applied to the payment amount box.
    ''' </summary>
    Private Sub radPaymentAmount_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPaymentAmount.CheckedChanged
        txtPaymentAmount.Visible = radPaymentAmount.Checked

        If Not radPaymentAmount.Checked Then
            txtPaymentAmount.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Only user edits set the dirty flag, because changes made while mbloading is set are ignored.
    ''' Recalculation waits for Validated.
    ''' </summary>
    Private Sub txtMonths_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMonths.TextChanged
        If Not mbloading Then
            mbTextChanged = True
        End If
    End Sub

    ''' <summary>
    ''' Recalculates once when focus leaves the box after an edit, then resets the flag so the next
    ''' validation with no new edit does nothing.
    ''' </summary>
    Private Sub txtMonths_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMonths.Validated
        If mbTextChanged Then
            Me.CalculateAmountsAndPopulatefgPayments()
            mbTextChanged = False
        End If
    End Sub

    Private Sub txtPaymentAmount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPaymentAmount.TextChanged
        If Not mbloading Then
            mbPaymentAmountTextChanged = True
        End If
    End Sub

    ''' <summary>
    ''' Same deferred recalculation as the months box, using its own flag.
    ''' </summary>
    Private Sub txtPaymentAmount_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPaymentAmount.Validated
        If mbPaymentAmountTextChanged Then
            Me.CalculateAmountsAndPopulatefgPayments()
            mbPaymentAmountTextChanged = False
        End If
    End Sub

    ''' <summary>
    ''' The recurrence dialog is seeded with the start date and either the month count or the
    ''' payment amount. A value that fails to parse is passed as 0.
    ''' </summary>
    Private Sub picRecurrence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picRecurrence.Click
        Using frm As New frmRecurrence(SelectedPaymentPlan)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.RecurrenceControl.StartDate = Me.pdbStartDate.Value

            If Me.radNumberMonths.Checked Then
                Dim months As Integer = 0
                Integer.TryParse(txtMonths.Text, months)
                frm.RecurrenceControl.NumberMonths = months
            ElseIf Me.radPaymentAmount.Checked Then
                Dim amount As Decimal = CType(0, Decimal)

                ' The "$" is removed so that a currency-formatted entry still parses.
                Decimal.TryParse(txtPaymentAmount.Text.Replace("$", ""), amount)
                frm.RecurrenceControl.PaymentAmount = amount
            End If

            ' The schedule is recalculated only when the dialog is confirmed with OK.
            If frm.ShowDialog = DialogResult.OK Then
                Me.CalculateAmountsAndPopulatefgPayments()
            End If
        End Using
    End Sub

#End Region

#Region "Event Sinks"

    ''' <summary>
    ''' Plan property changes trigger recalculation only in New mode, so plans opened in Edit mode
    ''' are not recomputed here.
    ''' </summary>
    Private Sub _selectedPaymentPlan_PropertyChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Handles _selectedPaymentPlan.PropertyChanged
        If TypeOf sender Is Business.cPaymentPlan AndAlso Me.OpenMode = PlanOpenMode.New Then
            CalculateAmountsAndPopulatefgPayments()
        End If
    End Sub

    ''' <summary>
    ''' Child item changes follow the same New-mode-only rule as property changes.
    ''' </summary>
    Private Sub _selectedPaymentPlan_ChildChanged(sender As Object, e As BaseItemChangedEventArgs) Handles _selectedPaymentPlan.ChildChanged
        If TypeOf sender Is Business.cPaymentPlan AndAlso Me.OpenMode = PlanOpenMode.New Then
            CalculateAmountsAndPopulatefgPayments()
        End If
    End Sub

#End Region

#Region "Close and Disposed Code"

    ''' <summary>
    ''' Closes each cached case through CourtGlobal, then empties the dictionary so no case is
    ''' closed twice.
    ''' </summary>
    Private Sub CloseGlobalCases()
        Dim gc As Business.cCase = Nothing

        For Each kvp As KeyValuePair(Of Integer, Business.cCase) In _globalCases
            gc = kvp.Value
            CourtGlobal.Globals.CloseGlobalCase(gc, False)
        Next

        _globalCases.Clear()
    End Sub

    ''' <summary>
    ''' The close is cancelled only in New mode when unsaved plans exist and the user answers No.
    ''' </summary>
    Private Sub frmManagePaymentPlan2_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim bCancelClosing As Boolean = False

        If Me.OpenMode = PlanOpenMode.New AndAlso HasUnsavedPlans Then
            Dim message As String = "Do you want to exit without saving changes?"
            Dim dr As DialogResult = ShowPaymentPlanMessageBox(message, "Close Window?", MessageBoxButtons.YesNo)

            If dr = DialogResult.No Then bCancelClosing = True
        End If

        e.Cancel = bCancelClosing
    End Sub

    ''' <summary>
    ''' The null check and the reset to Nothing make a second Disposed call do nothing.
    ''' </summary>
    Private Sub frmManagePaymentPlan2_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If _globalCases IsNot Nothing Then
            CloseGlobalCases()
            _globalCases = Nothing
        End If
    End Sub

#End Region

#End Region

End Class
