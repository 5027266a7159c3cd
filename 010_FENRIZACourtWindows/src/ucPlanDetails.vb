' Shows one payment plan as labels for interest rate, party, plan type and collections status,
' plus a schedule grid and a transaction grid. Assigning PaymentPlan saves the plan being replaced
' when its ID is positive, stores the new plan both as the base ClassObject and in a WithEvents
' field, and then rebuilds everything through SetupDisplay. Events from that field keep the view
' current: added transactions trigger a full refresh, changed schedule children redraw their row,
' and property changes update single labels or reload the schedule grid. Each schedule row keeps
' its cPaymentPlanSchedule in UserData, which is how edits, selection and toolbar actions map rows
' back to records.
#Region " Imports "

Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Business.DisplayClasses
Imports FENRIZA.GalsaLix
Imports FENRIZA.SharedRemoting
Imports FENRIZALib.Conversion

#End Region

''' <summary>
''' This panel displays the details of one cPaymentPlan record.
''' </summary>
''' <remarks>
''' </remarks>
Public Class ucPlanDetails
    Inherits DradaNo.FENRIZABaseSingleUC

#Region " Member Variables "

    ''' <summary>
    ''' Typed, event-raising copy of the current plan. It is replaced on every PaymentPlan
    ''' assignment, so its ChildAdded, ChildChanged and PropertyChanged events always come from the
    ''' plan on display.
    ''' </summary>
    Private WithEvents _plan As Court.Business.cPaymentPlan = Nothing

    Private _loading As Boolean
    ''' <summary>
    ''' Raised while SetupDisplay runs and cleared again in its Finally block.
    ''' </summary>
    Private mbLoading As Boolean = False

#Region " WithEvents "

    ''' <summary>
    ''' Schedule behind the top row of the latest grid selection, set by fgSchedule_AfterSelChange
    ''' and handed to AdjustPayments; Nothing when that row carries no schedule, such as a fixed
    ''' header row.
    ''' </summary>
    Private WithEvents _schedule As cPaymentPlanSchedule = Nothing

#End Region

#End Region
#Region " Delegates "

    ''' <summary>
    ''' Handlers receive the plan as sender; the control never deletes anything itself.
    ''' </summary>
    Public Delegate Sub DeletePaymentPlanEventHandler(ByVal sender As Object, ByVal e As EventArgs)

#End Region

#Region " Events "

    Public Event DeletePaymentPlan As DeletePaymentPlanEventHandler

#End Region

#Region " Constructors "

    Public Sub New(ByVal plan As Court.Business.cPaymentPlan)
        ' The plan must not be Nothing, because ToBaseItem is called on it before the base is
        ' built.
        MyBase.New(CType(plan.ToBaseItem, Court.Business.cPaymentPlan))

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.PaymentPlan = plan

    End Sub

#End Region

#Region " Properties "

    ''' <summary>
    ''' The getter reads back the base ClassObject, so the plan is only as current as the last
    ''' assignment through this setter.
    ''' </summary>
    Public Property PaymentPlan() As Court.Business.cPaymentPlan
        Get
            Return CType(Me.ClassObject, Court.Business.cPaymentPlan)
        End Get
        Set(ByVal Value As Court.Business.cPaymentPlan)
            _loading = True
            ' Persists pending edits on the outgoing plan before it is swapped out; a plan whose
            ' ID is zero or less is not saved here.
            If Me.PaymentPlan IsNot Nothing AndAlso Me.PaymentPlan.PaymentPlanID > 0 Then
                'Make sure pending changes are saved.
                Me.PaymentPlan.Save()
            End If
            ' A Nothing value clears both ClassObject and _plan, and SetupDisplay then blanks the
            ' labels and empties both grids.
            If Value IsNot Nothing Then
                Me.ClassObject = Value.ToBaseItem
            Else
                Me.ClassObject = Nothing
            End If
            ' Assigning a WithEvents field detaches the handlers from the old plan and attaches
            ' them to the new one.
            Me._plan = Value

            ' Runs after both fields are set, because every loader reads PaymentPlan.
            Me.SetupDisplay()
        End Set
    End Property

    Public Property CurrentScheduleRecord() As cPaymentPlanSchedule
        Get
            Return Me._schedule
        End Get
        Set(ByVal Value As cPaymentPlanSchedule)
            Me._schedule = Value
        End Set
    End Property

#End Region

#Region " Methods "

    ''' <summary>
    ''' Only cTransaction additions are acted on. The three refreshes run before SetupDisplay, so
    ''' the rebuilt grids read the refreshed collections and totals rather than stale ones.
    ''' </summary>
    Private Sub HandleChildAdded(ByVal sender As Object, ByVal e As ItemAddedEventArgs) Handles _plan.ChildAdded
        If TypeOf e.ItemAdded Is Court.Business.cTransaction Then
            'Refresh the transactions and schedules in case a transaction 
            'was added/unapplied.
            Me._plan.Transactions.Refresh()
            Me._plan.PaymentPlanSchedules.Refresh()
            'We want the plan to update its PaidAmount first since 
            'it loads at start.
            Me._plan.Refresh()
            Me.SetupDisplay()
        End If
    End Sub

    ''' <summary>
    ''' Redraws only the row holding the changed schedule instead of reloading the whole grid; other
    ''' child types are ignored.
    ''' </summary>
    Private Sub _plan_ChildChanged(ByVal sender As Object, ByVal e As BaseItemChangedEventArgs) Handles _plan.ChildChanged
        If TypeOf e.Item Is cPaymentPlanSchedule Then
            If Not Me.fgSchedule.IsDisposed AndAlso Not Me.fgSchedule.Disposing Then
                RefreshRowSchedule(CType(e.Item, cPaymentPlanSchedule))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Property names not listed here are ignored. "SchedulesChanged" rebuilds the grid with Clear
    ''' before Load because LoadfgSchedule only appends rows. TotalAmount is formatted "N", e.g.
    ''' 1234.5 becomes "1,234.50" under an en-US culture.
    ''' </summary>
    Private Sub _plan_PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles _plan.PropertyChanged
        Select Case e.PropertyName
            Case "SentToCollectionsDate"
                SetSentToCollectionsLabel()
            Case "SchedulesChanged"
                ClearfgSchedule()
                LoadfgSchedule()
            Case "TotalAmount"
                If Me._plan IsNot Nothing Then lblTotalAmount.Text = Me._plan.TotalAmount.ToString("N")
        End Select
    End Sub

    ''' <summary>
    ''' Drops each data row's schedule reference and then truncates to the fixed rows, so header
    ''' rows survive and no row points at an old record.
    ''' </summary>
    Private Sub ClearfgSchedule()
        Try

            If Not Me.fgSchedule.IsDisposed AndAlso Not Me.fgSchedule.Disposing Then
                For r As Integer = Me.fgSchedule.Rows.Fixed To Me.fgSchedule.Rows.Count - 1
                    Me.fgSchedule.Rows(r).UserData = Nothing
                Next
                Me.fgSchedule.Rows.Count = Me.fgSchedule.Rows.Fixed
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Same as ClearfgSchedule, applied to the transaction grid.
    ''' </summary>
    Private Sub ClearfgTransaction()
        If Not Me.fgTransaction.IsDisposed AndAlso Not Me.fgTransaction.Disposing Then
            For r As Integer = Me.fgTransaction.Rows.Fixed To Me.fgTransaction.Rows.Count - 1
                Me.fgTransaction.Rows(r).UserData = Nothing
            Next
            Me.fgTransaction.Rows.Count = Me.fgTransaction.Rows.Fixed
        End If
    End Sub

    ''' <summary>
    ''' Rows follow the CashierDate sort order. Cells are addressed by column name and carry no
    ''' UserData, so transaction rows cannot be mapped back to records. AmountPaid is the
    ''' transaction's TotalPayments.
    ''' </summary>
    Private Sub LoadfgTransaction()
        If Not Me.fgTransaction.IsDisposed AndAlso Not Me.fgTransaction.Disposing Then
            Dim trans As cTransaction = Nothing
            Me.PaymentPlan.Transactions.Sort("CashierDate")
            For t As Integer = 0 To Me.PaymentPlan.Transactions.Count - 1
                trans = Me.PaymentPlan.Transactions.Items(t)
                With Me.fgTransaction.Rows.Add
                    .Item("TransactionID") = trans.TransactionID
                    .Item("ReceiptNumber") = trans.ReceiptNumber
                    .Item("CashierDate") = trans.CashierDate.ToShortDateString
                    .Item("AmountPaid") = trans.TransactionPayments.TotalPayments
                    .Item("Status") = trans.Status
                End With
            Next
            trans = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Appends one row per schedule in collection order. A due date of Date.MinValue is shown as
    ''' blank. Row is reset to -1 and then moved to the first data row if there is one; with one
    ''' fixed row and three schedules, Rows.Count is 4, which is greater than 1, so Row becomes 1.
    ''' </summary>
    Private Sub LoadfgSchedule()
        If Not Me.fgSchedule.IsDisposed AndAlso Not Me.fgSchedule.Disposing Then
            Dim sched As C1.Win.C1FlexGrid.Row = Nothing
            Dim s As cPaymentPlanSchedule = Nothing
            For i As Integer = 0 To Me.PaymentPlan.PaymentPlanSchedules.Count - 1
                s = Me.PaymentPlan.PaymentPlanSchedules.Items(i)
                sched = Me.fgSchedule.Rows.Add
                sched.UserData = s 'Store a reference to the schedule record in the row's UserData field.
                sched.Item(eColSched.Coupon) = s.ID
                If s.PaymentDueDate > Date.MinValue Then
                    sched.Item(eColSched.DueDate) = s.PaymentDueDate
                Else
                    sched.Item(eColSched.DueDate) = ""
                End If
                sched.Item(eColSched.AmountDue) = s.AmountDue
                sched.Item(eColSched.AmountPaid) = s.PaidAmount

            Next
            sched = Nothing
            s = Nothing

            'Select the first row.
            Me.fgSchedule.Row = -1
            If Me.fgSchedule.Rows.Count > Me.fgSchedule.Rows.Fixed Then
                Me.fgSchedule.Row = Me.fgSchedule.Rows.Fixed
            End If
        End If
    End Sub

    ''' <summary>
    ''' Matches by reference (Is), so a different object with the same ID is not found; only the
    ''' first match is redrawn.
    ''' </summary>
    Private Sub RefreshRowSchedule(ByVal schedule As cPaymentPlanSchedule)
        If Not Me.fgSchedule.IsDisposed AndAlso Not Me.fgSchedule.Disposing Then
            For Each ppp As C1.Win.C1FlexGrid.Row In Me.fgSchedule.Rows
                If ppp.UserData Is schedule Then
                    RefreshRowSchedule(ppp.Index)
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Out-of-range indexes and rows without a schedule are left untouched. Cell values follow the
    ''' same rules as LoadfgSchedule, so a reloaded row and a refreshed row look alike.
    ''' </summary>
    Private Sub RefreshRowSchedule(ByVal index As Integer)
        If Not Me.fgSchedule.IsDisposed AndAlso Not Me.fgSchedule.Disposing AndAlso _
         index >= 0 AndAlso index < Me.fgSchedule.Rows.Count Then
            Dim r As C1.Win.C1FlexGrid.Row = Me.fgSchedule.Rows(index)
            Dim s As cPaymentPlanSchedule = TryCast(r.UserData, cPaymentPlanSchedule)
            If s IsNot Nothing Then
                With r
                    .Item(eColSched.Coupon) = s.ID
                    If s.PaymentDueDate > Date.MinValue Then
                        .Item(eColSched.DueDate) = s.PaymentDueDate
                    Else
                        .Item(eColSched.DueDate) = ""
                    End If
                    .Item(eColSched.AmountDue) = s.AmountDue
                    .Item(eColSched.AmountPaid) = s.PaidAmount
                End With
            End If
            r = Nothing
            s = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Nothing happens while the control is read-only. Tool keys not listed are ignored.
    ''' </summary>
    Private Sub utmMain_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick
        If Not Me.ReadOnly Then
            With e
                Select Case CType(e, Infragistics.Win.UltraWinToolbars.ToolEventArgs).Tool.Key
                Case "EditDueDates"
                    ShowEditDateForm()
                Case "AdjustPayments"
                    ' CurrentScheduleRecord may be Nothing if the selection sits on a row without
                    ' a schedule.
                    AdjustPayments(CurrentScheduleRecord)
                Case "EditPaymentPlanSchedule"
                    ChangeAmountDueOnRemaining()
                End Select
            End With
        End If
    End Sub

    ''' <summary>
    ''' The grid is not touched here; any redraw comes from the plan's ChildChanged or
    ''' PropertyChanged handlers.
    ''' </summary>
    Private Sub AdjustPayments(ByVal paymentschedule As cPaymentPlanSchedule)
        If PaymentPlan IsNot Nothing Then
            PaymentPlan.TakeBalanceAndApplyToRemainingSchedules(paymentschedule)
        End If
    End Sub

    Private Sub ShowEditDateForm()
        If Not Me.fgSchedule.IsDisposed AndAlso Not Me.fgSchedule.Disposing Then

            ' Due dates change only when the dialog returns OK, and only on the rows selected at
            ' that moment. Using disposes the dialog either way.
            Using myChild As New frmEditDueDates(PaymentPlan)
                If myChild.ShowDialog() = DialogResult.OK Then
                    ChangeDueDates(myChild.Multiplier, myChild.Years, myChild.Months, myChild.Weeks, myChild.Days)
                End If
            End Using

        End If
    End Sub

    ''' <summary>
    ''' Only DueDate edits get here, since fgSchedule_BeforeEdit cancels every other column. Without
    ''' the right, the cell is put back to the record's value. With it, parsable text is written to
    ''' the record; otherwise a message is shown, the cell is reverted and the edit is cancelled. A
    ''' Date.MinValue due date reverts to blank.
    ''' </summary>
    Private Sub fgSchedule_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgSchedule.AfterEdit
        If Not Me.fgSchedule.IsDisposed AndAlso Not Me.fgSchedule.Disposing Then
            With e
                Select Case .Col
                Case eColSched.DueDate
                    Dim sched As cPaymentPlanSchedule = TryCast(Me.fgSchedule.Rows(e.Row).UserData, cPaymentPlanSchedule)
                    'Only update if the sched is still valid.

                    If sched IsNot Nothing AndAlso CourtGlobal.CheckRights(PaymentPlan.ToBaseItem, "Change Due Date on Schedule", "EditPaymentPlanScheduleDueDate") Then

                        Dim newDate As Date = Date.MinValue
                        ' TryParse only checks the cell text; the value stored comes from
                        ' CDateFromObj on the same cell, not from newDate.
                        If Date.TryParse(StringFromObject(Me.fgSchedule.Rows(e.Row).Item(eColSched.DueDate)), newDate) Then
                            sched.PaymentDueDate = CDateFromObj(Me.fgSchedule.Rows(e.Row).Item(eColSched.DueDate))
                        Else
                            MessageBox.Show(String.Format("{0} is not a valid date.", StringFromObject(Me.fgSchedule.Rows(e.Row).Item(eColSched.DueDate))), "Invalid Data", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            If sched.PaymentDueDate = Date.MinValue Then
                                Me.fgSchedule.Rows(e.Row).Item(eColSched.DueDate) = ""
                            Else
                                Me.fgSchedule.Rows(e.Row).Item(eColSched.DueDate) = sched.PaymentDueDate
                            End If
                            e.Cancel = True
                        End If

                    ElseIf sched IsNot Nothing Then
                        If sched.PaymentDueDate = Date.MinValue Then
                            Me.fgSchedule.Rows(e.Row).Item(eColSched.DueDate) = ""
                        Else
                            Me.fgSchedule.Rows(e.Row).Item(eColSched.DueDate) = sched.PaymentDueDate
                        End If
                    End If
                    sched = Nothing

                End Select
            End With
        End If
    End Sub

    ''' <summary>
    ''' The current record comes from r1, the top row of the new range. AdjustPayments is shown only
    ''' for a record with AmountDue above zero, so a row with AmountDue 0 hides it.
    ''' </summary>
    Private Sub fgSchedule_AfterSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgSchedule.AfterSelChange
        If Not Me.fgSchedule.IsDisposed AndAlso Not Me.fgSchedule.Disposing Then
            If e.NewRange.r1 >= 0 AndAlso e.NewRange.r1 < Me.fgSchedule.Rows.Count Then
                Me.CurrentScheduleRecord = TryCast(Me.fgSchedule.Rows(e.NewRange.r1).UserData, cPaymentPlanSchedule)
                If Me.CurrentScheduleRecord IsNot Nothing AndAlso Me.CurrentScheduleRecord.AmountDue > 0 Then
                    Me.utmMain.Tools("AdjustPayments").SharedProps.Visible = True
                Else
                    Me.utmMain.Tools("AdjustPayments").SharedProps.Visible = False
                End If

                'Only enable the due date tool if more than one row is 
                'selected.
                Dim selected As Integer = 0
                ' Counting stops at two, because only "more than one" matters for EditDueDates.
                For Each row As C1.Win.C1FlexGrid.Row In Me.fgSchedule.Rows
                    If row.Selected Then
                        selected += 1
                        If selected > 1 Then Exit For
                    End If
                Next
                If selected > 1 Then
                    Me.utmMain.Tools("EditDueDates").SharedProps.Visible = True
                Else
                    Me.utmMain.Tools("EditDueDates").SharedProps.Visible = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every column except DueDate has its edit cancelled before it starts.
    ''' </summary>
    Private Sub fgSchedule_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgSchedule.BeforeEdit
        If Not Me.fgSchedule.IsDisposed AndAlso Not Me.fgSchedule.Disposing Then
            'Only allow editing of the duedate column.
            Select Case e.Col
            Case eColSched.DueDate
            Case Else
                e.Cancel = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The user must confirm before the dialog opens. On OK, the dialog's mode decides whether the
    ''' plan gets a whole new forecast or an edited list of schedules. The grid is then rebuilt with
    ''' Clear before Load.
    ''' </summary>
    Private Sub ChangeAmountDueOnRemaining()

        If PaymentPlan Is Nothing Then
            MessageBox.Show("Please select a payment plan.", "Cannot Perform Action", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show(String.Format("Are you sure you wish to edit the payment schedule?{0}This cannot be undone.", ControlChars.Lf), "Confirm Unreversible Action", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

        Using frmChild As New frmEditPaymentPlanSchedule(PaymentPlan)
            If frmChild.ShowDialog() = DialogResult.OK Then

                If Not frmChild.IsInEditPaymentMode Then
                    PaymentPlan.EditSchedule(frmChild.Forecast)
                Else
                    PaymentPlan.EditDueDateAndAmountSchedule(frmChild.PaymentPlanSchedules)
                End If

                ClearfgSchedule()
                LoadfgSchedule()

            End If
        End Using
    End Sub

    ''' <summary>
    ''' Each selected row that carries a schedule is shifted and its cell updated, and that schedule
    ''' is saved on its own. Rows without a schedule are skipped. Update then repaints all
    ''' invalidated cells at once.
    ''' </summary>
    Private Sub ChangeDueDates(ByVal multiplier As Integer, ByVal years As Integer, ByVal months As Integer, ByVal weeks As Integer, ByVal days As Integer)
        Dim sched As cPaymentPlanSchedule = Nothing

        For Each row As C1.Win.C1FlexGrid.Row In Me.fgSchedule.Rows
            If row.Selected Then
                sched = TryCast(row.UserData, cPaymentPlanSchedule)
                If sched IsNot Nothing Then

                    ' Units apply in the order year, month, week, day, and the order changes
                    ' results. A due date on the 30th, followed by a 28-day month, moved by one
                    ' month then one day lands on the 1st of the next month; days first would land
                    ' on the 28th.
                    AdjustDueDate(sched, multiplier, "year", years)
                    AdjustDueDate(sched, multiplier, "month", months)
                    AdjustDueDate(sched, multiplier, "week", weeks)
                    AdjustDueDate(sched, multiplier, "day", days)
                    row.Item(eColSched.DueDate) = sched.PaymentDueDate
                    Me.fgSchedule.Invalidate(row.Index, eColSched.DueDate)
                    sched.Save()
                End If
            End If
        Next
        Me.fgSchedule.Update()
    End Sub

    ''' <summary>
    ''' An amount of zero or less leaves the date alone, so direction comes only from the
    ''' multiplier; multiplier -1 with weeks 2 gives AddDays(-14). Type strings not listed are
    ''' ignored.
    ''' </summary>
    Private Sub AdjustDueDate(ByVal pPPS As Court.Business.cPaymentPlanSchedule, ByVal multiplier As Integer, ByVal type As String, ByVal amount As Integer)
        If amount > 0 Then
            Select Case type
            Case "year"
                pPPS.PaymentDueDate = pPPS.PaymentDueDate.AddYears(multiplier * amount)
            Case "month"
                pPPS.PaymentDueDate = pPPS.PaymentDueDate.AddMonths(multiplier * amount)
            Case "week"
                pPPS.PaymentDueDate = pPPS.PaymentDueDate.AddDays(multiplier * 7 * amount)
            Case "day"
                pPPS.PaymentDueDate = pPPS.PaymentDueDate.AddDays(multiplier * amount)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Both grids are cleared even when there is no plan. lblTotalAmount and lblAmountPaid are only
    ''' blanked here, never filled; TotalAmount is set by the PropertyChanged handler.
    ''' </summary>
    Private Sub SetupDisplay()
        Try
            mbLoading = True
            ClearfgSchedule()
            ClearfgTransaction()

            Dim bVisible As Boolean
            If Me.PaymentPlan IsNot Nothing Then

                ' The rate is multiplied by 100 and formatted "N", so 0.055 shows as "5.50%".
                Me.lblInterestRate.Text = Format(Me.PaymentPlan.InterestRate * 100, "N") & "%"
                Me.lblInterestRate.Refresh()

                LoadfgSchedule()
                LoadfgTransaction()
                ' The party is loaded from the database only for a positive PartyID; otherwise the
                ' name is blank.
                If Me.PaymentPlan.PartyID > 0 Then
                    Dim p As New cParty(CourtGlobal.Database, CourtGlobal.Globals)
                    p.Load(Me.PaymentPlan.PartyID())
                    Me.lblPartyName.Text = p.DisplayName
                Else
                    Me.lblPartyName.Text = String.Empty
                End If
            Else
                Me.lblInterestRate.Text = String.Empty
                Me.lblInterestRate.Refresh()
                Me.lblPartyName.Text = String.Empty
                Me.lblTotalAmount.Text = String.Empty
                Me.lblAmountPaid.Text = String.Empty
                Me.lblPaymentPlanType.Text = String.Empty
            End If

            ' AndAlso short-circuits, so a Nothing plan hides both plan-type labels without being
            ' dereferenced; whitespace-only types are hidden too.
            bVisible = (Me.PaymentPlan IsNot Nothing) AndAlso (Me.PaymentPlan.PaymentPlanType.Trim.Length > 0)
            Me.lblPaymentPlanType.Visible = bVisible
            Me.lblPaymentPlanTypeHeader.Visible = bVisible

            'Set up the sent to collections label.
            SetSentToCollectionsLabel()
            mbLoading = False
        Finally
            'Insure loading flag gets reset.
            mbLoading = False
        End Try
    End Sub

    ''' <summary>
    ''' Also called when SentToCollectionsDate changes. The label shows the short date and the
    ''' amount as currency with two decimals, and is hidden when the plan is Nothing or not sent.
    ''' Invalidate followed by Update repaints it at once.
    ''' </summary>
    Public Sub SetSentToCollectionsLabel()
            If Me.PaymentPlan IsNot Nothing Then
                If Not Me.PaymentPlan.SentToCollections Then
                    Me.lblSentToCollections.Text = String.Empty
                    Me.lblSentToCollections.Visible = False
                Else
                    Me.lblSentToCollections.Text = String.Format("Sent To Collections ({0}) ({1})", PaymentPlan.SentToCollectionsDate.ToShortDateString, FormatCurrency(PaymentPlan.SentToCollectionsAmount, 2))
                    Me.lblSentToCollections.Visible = True
                End If
            Else
                Me.lblSentToCollections.Text = String.Empty
                Me.lblSentToCollections.Visible = False
            End If
            Me.lblSentToCollections.Invalidate()
            Me.lblSentToCollections.Update()
    End Sub

    ''' <summary>
    ''' Rights are checked only after the user confirms; the event is raised only if the plan exists
    ''' and the check passes.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If MessageBox.Show("Are you sure you wish to delete this payment plan?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            If PaymentPlan IsNot Nothing AndAlso CourtGlobal.CheckRights(PaymentPlan.ToBaseItem, "Delete Payment Plan", "DeletePaymentPlan") Then
                RaiseEvent DeletePaymentPlan(PaymentPlan, EventArgs.Empty)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the delete button in step with ReadOnly; the toolbar handler checks ReadOnly on its
    ''' own.
    ''' </summary>
    Private Sub ucPlanDetails_ReadOnlyChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReadOnlyChanged
        btnDelete.Enabled = Not Me.ReadOnly
    End Sub

    ''' <summary>
    ''' Visibility of this tool depends only on the user's rights, set once at load and not tied to
    ''' ReadOnly.
    ''' </summary>
    Private Sub ucPlanDetails_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '11.0 Rights Refactor: This tool is special in that it is allowed regardless of locks
        '                      since it is only unlocked as an exception.
        '                      Since, the tool is not part of a mutually exclusive group,
        '                      It does not have to be disabled on lock.
        '                      It must always be hidden from users that are not
        '                      allowed to see it. 
        utmMain.Tools("EditPaymentPlanSchedule").SharedProps.Visible = _
            CourtGlobal.CurrentUser.Rights.OnlyCanAccess("EditPaymentPlanSchedule")

    End Sub

#Region " Handlers "

#Region " PaymentPlan "

    ''' <summary>
    ''' Saves the plan whenever the collection agency field loses focus.
    ''' </summary>
    Private Sub pttSendToCollectionAgencyID_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles pttSendToCollectionAgencyID.Leave
        If PaymentPlan IsNot Nothing Then PaymentPlan.Save()
    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Clearing the WithEvents fields detaches the plan and schedule event handlers.
    ''' </summary>
    Private Sub DisposeMyStuff()
        Me._plan = Nothing
        Me._schedule = Nothing

    End Sub

#End Region

#Region " Enumerators "

    ''' <summary>
    ''' Values are used as column indexes into fgSchedule, so they must match the grid's column
    ''' order.
    ''' </summary>
    Private Enum eColSched As Integer
        Coupon = 0
        DueDate = 1
        AmountDue = 2
        AmountPaid = 3
    End Enum

#End Region

End Class
