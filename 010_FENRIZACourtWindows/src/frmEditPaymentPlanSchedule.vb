' Lets the user reshape a payment plan's schedule in one of three modes chosen by radio buttons:
' forecast by payment amount, forecast by number of months, or edit the existing schedule's
' amounts directly in the grid. In the forecast modes, each input sets a change flag that its
' Validated handler consumes; the handler then runs ValidateData and EstablishForecast, which asks
' the plan for a forecast and fills the grid read-only. In edit mode the plan's schedules are
' copied into a separate collection bound to the grid. Edits there are checked against paid
' amounts, and their total is compared with the plan total. After OK, the caller reads Forecast,
' IsInEditPaymentMode and PaymentPlanSchedules.
Imports FENRIZA.Court.Business

Public Class frmEditPaymentPlanSchedule

#Region "Constructor from cPaymentPlan"
        ''' <summary> 
        ''' Creates the form for the given cPaymentPlan.
        ''' The form is created based on the StartDate in the payment plan.
        ''' The user then chooses to modify the payment amount or the number of months
        ''' </summary>
    Public Sub New(ByVal paymentplan As cPaymentPlan)
        MyBase.New()
        InitializeComponent()
        ' The plan is only stored here; the start date and radio state are set from it in the Load
        ' handler.
        _paymentPlan = paymentplan
    End Sub
#End Region


#Region "Properties"

        ''' <summary>  
        ''' The Forecasted Payment Schedule to apply to the the Payment Plan
        ''' Read-Only
        ''' </summary>
        Public ReadOnly Property Forecast() As cPaymentPlanForecast
            Get
                ' Nothing until a forecast is computed, and reset to Nothing whenever a forecast
                ' radio button changes. It can still hold a result whose PaymentTooLowError is
                ' set, which btnOK_Click rejects.
                Return _forecast
            End Get
        End Property

        Public ReadOnly Property IsInEditPaymentMode() As Boolean
            Get
                ' True only while the edit-payments radio is checked, so the caller can tell
                ' whether PaymentPlanSchedules or Forecast holds the result.
                Return _handlefgValidateEdit
            End Get
        End Property


        Public ReadOnly Property PaymentPlanSchedules() As cPaymentPlanSchedules
            Get
                ' The working copy edited in the grid. It is refilled from the plan each time edit
                ' mode is checked and otherwise keeps what it last held.
                Return _scheduleToSave
            End Get
        End Property

#End Region

#Region "Member Variables"

    Private _paymentPlan As cPaymentPlan = Nothing
    Private mbPaymentAmountTextChanged As Boolean = False
    Private mbMonthsTextChanged As Boolean = False
    Private mbStartDateChanged As Boolean = False

    ''' <summary>
    ''' Set during Load so that assigning the initial start date and radio state does not raise the
    ''' change flags and trigger a forecast.
    ''' </summary>
    Private mbLoading As Boolean = False

    Private _forecast As cPaymentPlanForecast = Nothing
    Private _scheduleToSave As New FENRIZA.Court.Business.cPaymentPlanSchedules(CourtGlobal.Globals.Database, CourtGlobal.Globals)
    Private _handlefgValidateEdit As Boolean = False
    ''' <summary>
    ''' Captured in BeforeEdit so AfterEdit can restore the amount when the new Amount Due falls
    ''' below the paid amount.
    ''' </summary>
    Private _lastAmount As Decimal = Nothing

#End Region

#Region "Event Handlers"


    ''' <summary>
    ''' Marks the Number of Months as changed so the Forecast is recalculated on validation
    ''' </summary>
    Private Sub txtMonths_TextChanged(ByVal sender As System.Object, _
                                                     ByVal e As System.EventArgs) _
                                        Handles txtMonths.TextChanged
        If Not mbLoading Then
            mbMonthsTextChanged = True
        End If
    End Sub

    Private Sub txtMonths_Validated(ByVal sender As Object, _
                                                   ByVal e As System.EventArgs) _
                                    Handles txtMonths.Validated

        ' Validated fires on every focus loss; the flag limits recomputation to real text changes,
        ' and clearing it first stops repeated focus changes from recomputing.
        If mbMonthsTextChanged Then
            mbMonthsTextChanged = False

            If ValidateData() Then
                EstablishForecast()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks the Payment Amount as changed so the Forecast is recalculated on validation
    ''' </summary>
    Private Sub txtPaymentAmount_TextChanged(ByVal sender As System.Object, _
                                                       ByVal e As System.EventArgs) _
                                    Handles txtPaymentAmount.TextChanged
        If Not mbLoading Then
            mbPaymentAmountTextChanged = True
        End If
    End Sub

    Private Sub txtPaymentAmount_Validated(ByVal sender As Object, _
                                                   ByVal e As System.EventArgs) _
                                    Handles txtPaymentAmount.Validated

        ' Same flag-then-recompute pattern as the months box.
        If mbPaymentAmountTextChanged Then
            mbPaymentAmountTextChanged = False

            If ValidateData() Then
                EstablishForecast()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Marks the Start Date as changed so the Forecast is recalculated on validation
    ''' </summary>
    Private Sub pdbStartDate_ValueChanged(ByVal sender As System.Object, _
                                                 ByVal e As System.EventArgs) _
                                   Handles pdbStartDate.ValueChanged
        If Not mbLoading Then
            mbStartDateChanged = True
        End If
    End Sub

    Private Sub pdbStartDate_Validated(ByVal sender As Object, _
                                               ByVal e As System.EventArgs) _
                                    Handles pdbStartDate.Validated

        ' Same flag-then-recompute pattern, keyed to the start date.
        If mbStartDateChanged Then
            mbStartDateChanged = False

            If ValidateData() Then
                EstablishForecast()
            End If
        End If
    End Sub

    Private Sub radNumberMonths_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radNumberMonths.CheckedChanged
        ' CheckedChanged fires both for the button being unchecked and the one being checked. Each
        ' switch therefore discards the grid rows and forecast, hides the edit-mode totals and
        ' delete button, and turns edit handling off.
        ClearFG()
        _forecast = Nothing
        CalculatedTotalLabel.ForeColor = Color.Black
        CalculatedTotalTxt.ForeColor = Color.Black
        TotalAmountLabel.Visible = False
        CalculatedTotalLabel.Visible = False
        CalculatedTotalTxt.Visible = False
        TotalAmountTxt.Visible = False
        DeletePaymentButton.Visible = False
        pdbStartDate.Enabled = True
        _handlefgValidateEdit = False
        txtMonths.Visible = radNumberMonths.Checked
        ' Clearing the hidden box matters because ValidateData and EstablishForecast parse both
        ' boxes: leaving months mode with "12" empties txtMonths, so a later amount forecast
        ' passes 0 months.
        If Not radNumberMonths.Checked Then
            txtMonths.Text = String.Empty
        End If
    End Sub

    Private Sub radPaymentAmount_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPaymentAmount.CheckedChanged
        ClearFG()
        _forecast = Nothing
        CalculatedTotalLabel.ForeColor = Color.Black
        CalculatedTotalTxt.ForeColor = Color.Black
        TotalAmountLabel.Visible = False
        CalculatedTotalLabel.Visible = False
        CalculatedTotalTxt.Visible = False
        TotalAmountTxt.Visible = False
        DeletePaymentButton.Visible = False
        pdbStartDate.Enabled = True
        _handlefgValidateEdit = False
        txtPaymentAmount.Visible = radPaymentAmount.Checked
        ' Mirror of the months case: leaving amount mode empties txtPaymentAmount so a months
        ' forecast passes an amount of 0.
        If Not radPaymentAmount.Checked Then
            txtPaymentAmount.Text = String.Empty
        End If
    End Sub

    Private Sub radEditPayments_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radEditPayments.CheckedChanged
        ClearFG()
        CalculatedTotalLabel.ForeColor = Color.Black
        CalculatedTotalTxt.ForeColor = Color.Black
        TotalAmountLabel.Visible = True
        CalculatedTotalLabel.Visible = True
        CalculatedTotalTxt.Visible = True
        DeletePaymentButton.Visible = True
        DeletePaymentButton.Enabled = False
        TotalAmountTxt.Visible = True
        ' Both totals start at the plan total; CalculatedTotalTxt is then updated after each grid
        ' edit.
        TotalAmountTxt.Text = FormatCurrency(_paymentPlan.TotalAmount)
        CalculatedTotalTxt.Text = FormatCurrency(_paymentPlan.TotalAmount)
        ' Only the newly checked state locks the start date and rebuilds the working copy; on
        ' uncheck, the handler of the radio being checked clears _handlefgValidateEdit.
        If radEditPayments.Checked Then
            pdbStartDate.Enabled = False
            _handlefgValidateEdit = True

            PopulateFGPaymentPlanSchedule()
        End If
    End Sub

    Private Sub fg_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.AfterEdit
        ' Column 1 is Amount Due and row 0 is the header, so grid row r maps to _scheduleToSave
        ' item r-1. The new amount is read from the bound item.
        If _handlefgValidateEdit AndAlso e.Col = 1 AndAlso e.Row <> 0 Then
            CalculatedTotalLabel.ForeColor = Color.Black
            CalculatedTotalTxt.ForeColor = Color.Black
            ' Example: paid 50, Amount Due edited from 80 to 30; 30 < 50, so the item is reset to
            ' the 80 captured in BeforeEdit.
            If _scheduleToSave.Items(e.Row - 1).AmountDue < _scheduleToSave.Items(e.Row - 1).PaidAmount Then
                _scheduleToSave.Items(e.Row - 1).AmountDue = _lastAmount
                MessageBox.Show("Cannot change the Amount Due to less than the paid amount.")
            End If
            ' Example: plan total 300 and items 100, 100, 120 give 320, which differs from 300, so
            ' the total is shown in red.
            Dim sum As Decimal = _scheduleToSave.Sum(Function(x) x.AmountDue)
            CalculatedTotalTxt.Text = FormatCurrency(sum)
            If sum <> _paymentPlan.TotalAmount Then
                CalculatedTotalLabel.ForeColor = Color.Red
                CalculatedTotalTxt.ForeColor = Color.Red
            End If
        End If
    End Sub

    Private Sub fg_Before(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.BeforeEdit
        ' Only a Decimal cell value is captured; otherwise _lastAmount keeps whatever value it
        ' last held.
        If _handlefgValidateEdit AndAlso e.Col = 1 AndAlso e.Row <> 0 AndAlso TypeOf fg.Rows(e.Row)(e.Col) Is Decimal Then
            _lastAmount = CType(fg.Rows(e.Row)(e.Col), Decimal)
        End If
    End Sub
#End Region

#Region "Private functions and subs"


    ''' <summary>
    ''' Checks to make sure we have enough samples to establish a forecast
    ''' </summary>
    Private Function ValidateData() As Boolean
        ' TryParse leaves 0 on empty or non-numeric text, so such input counts as not given. At
        ' least one positive amount or month count is required, and the inactive box is empty
        ' after a mode switch.
        Dim dblAmount As Decimal = 0
        Decimal.TryParse(txtPaymentAmount.Text, dblAmount)
        Dim intMonths As Integer = 0
        Integer.TryParse(txtMonths.Text, intMonths)
        Dim dtStartDate As Date = pdbStartDate.Value.Date
        Return (dblAmount > 0 Or intMonths > 0) AndAlso dtStartDate > Date.MinValue
    End Function

    Private Sub EstablishForecast()

        Dim dblAmount As Decimal = 0
        Decimal.TryParse(txtPaymentAmount.Text, dblAmount)
        Dim intMonths As Integer = 0
        Integer.TryParse(txtMonths.Text, intMonths)
        Dim dtStartDate As Date = pdbStartDate.Value.Date

        ' Both values are passed; the one for the inactive mode is 0 because its box is cleared
        ' when the mode changes.
        _forecast = _paymentPlan.ForecastPayments(intMonths, dblAmount, dtStartDate, Nothing)

        'clear the table
        ClearFG()

        ' A too-low forecast is still kept in _forecast, so btnOK_Click tests PaymentTooLowError
        ' rather than only Nothing.
        If Not _forecast.PaymentTooLowError Then
            'populate the table
            PopulateFG()
        Else
            MessageBox.Show("The payment amount is too low.  The plan can never be totally paid at this payment amount.", _
                            "Invalid Amount", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub ClearFG()

        'Return immediately if the flex grid control is already disposed
        If Me.fg.IsDisposed Then
            Return
        End If

        'Return if we are in the middle of disposing 
        If Me.fg.Disposing Then
            Return
        End If

        ' Unbinding first lets the row count be cut to just the fixed header row; the header
        ' captions are then written again.
        fg.DataSource = Nothing

        fg.Rows.Count = fg.Rows.Fixed

        fg.Rows(0)(0) = "Due Date"
        fg.Rows(0)(1) = "Amount Due"

    End Sub

    Private Sub PopulateFG()

        'Return immediately if the flex grid control is already disposed
        If fg.IsDisposed Then
            Return
        End If

        'Return if we are in the middle of disposing 
        If fg.Disposing Then
            Return
        End If

        ClearFG()

        ' One read-only row per forecast entry, with the due date in column 0 and the amount in
        ' column 1.
        For intLoop As Integer = 0 To _forecast.Count - 1
            'add a row
            Dim r As C1.Win.C1FlexGrid.Row = fg.Rows.Add()
            r.Item(0) = _forecast(intLoop).DueDate
            r.Item(1) = _forecast(intLoop).PaymentAmount

            CType(r, C1.Win.C1FlexGrid.RowCol).AllowEditing = False

        Next


    End Sub

    Private Sub PopulateFGPaymentPlanSchedule(Optional clearFirst As Boolean = True)
        'Return immediately if the flex grid control is already disposed
        If fg.IsDisposed Then
            Return
        End If

        'Return if we are in the middle of disposing 
        If fg.Disposing Then
            Return
        End If

        ' clearFirst is False when DeletePaymentButton_Click rebinds the already modified working
        ' copy; reloading from the plan would undo its deletions and edits.
        ClearFG()
        If clearFirst Then
            _scheduleToSave.Clear()
            Dim paymentPlanSchedule As cPaymentPlanSchedule = Nothing
            ' Each schedule is copied into a new item along with its primary key, so edits and
            ' deletions change only the working copy, not the plan's own schedules.
            For Each sch As cPaymentPlanSchedule In _paymentPlan.PaymentPlanSchedules

                'Create a new schedule item
                paymentPlanSchedule = _scheduleToSave.CreateNew()

                'Copy the contents of schedules in this plan to the new schedule.
                'We don't want our original copy of the schedules to be changed.
                sch.CopyTo(paymentPlanSchedule, Nothing)

                'Copy the primary key
                paymentPlanSchedule.PaymentPlanScheduleID = sch.PaymentPlanScheduleID
            Next
        End If

        If _scheduleToSave IsNot Nothing Then
            fg.DataSource = _scheduleToSave

            For Each r As C1.Win.C1FlexGrid.Row In fg.Rows
                If r.Index > 0 Then
                    ' Row r maps to item r-1 because of the header row; only rows with an
                    ' outstanding amount can be edited.
                    CType(r, C1.Win.C1FlexGrid.RowCol).AllowEditing = _scheduleToSave.Items(r.Index - 1).AmountOutstanding > 0
                End If
            Next
        End If


    End Sub

    Private Sub frmEditPaymentPlanSchedule_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Checking radPaymentAmount raises its CheckedChanged, which resets the grid and shows
            ' txtPaymentAmount while mbLoading holds back the change flags.
            mbLoading = True

            If _paymentPlan IsNot Nothing Then
                pdbStartDate.Value = _paymentPlan.StartDate()
            End If
            radPaymentAmount.Checked = True
            txtMonths.Visible = False

        Finally
            mbLoading = False
        End Try

    End Sub

#End Region

    Private Sub fg_RowColChange(sender As Object, e As EventArgs) Handles fg.RowColChange
        DeletePaymentButton.Enabled = False
        ' Delete is enabled only for a data row inside the working copy whose Amount Due is 0.
        If fg.Row >= 1 AndAlso fg.Row - 1 < _scheduleToSave.Count() AndAlso _scheduleToSave.Items(fg.Row - 1).AmountDue = 0 Then
            DeletePaymentButton.Enabled = True
        End If
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' In edit mode, OK leaves the dialog open until the amounts add up to the plan total. In
        ' forecast mode it needs a usable forecast; without one the dialog closes as Cancel.
        If _handlefgValidateEdit Then
            If _scheduleToSave.Sum(Function(x) x.AmountDue) <> _paymentPlan.TotalAmount Then
                MessageBox.Show("The Amount Due does not add up to the Payment Plan Total Amount, please correct this.")
            Else
                DialogResult = System.Windows.Forms.DialogResult.OK
            End If
        ElseIf _forecast IsNot Nothing AndAlso Not _forecast.PaymentTooLowError Then
            DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub DeletePaymentButton_Click(sender As Object, e As EventArgs) Handles DeletePaymentButton.Click
        If fg.Row >= 1 AndAlso fg.Row - 1 < _scheduleToSave.Count() Then
            Dim fgItem As cPaymentPlanSchedule = _scheduleToSave.Items(fg.Row - 1)
            ' The zero check is repeated because the amount may have been edited after the row was
            ' selected.
            If fgItem.AmountDue = 0 Then
                _scheduleToSave.Remove(fgItem)
                PopulateFGPaymentPlanSchedule(False)
            End If
        End If
    End Sub
End Class
