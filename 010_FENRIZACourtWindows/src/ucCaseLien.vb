' Shows a case's liens in fg and the selected lien's linked fees in fgFee, lets the user edit lien
' fields and per-fee interest suspension in place, and runs add, edit, delete, vacate and
' payment-plan actions from a toolbar. Setting CaseObject saves the previous case and reloads the
' lien rows. Selecting a lien row sets CurrentLien, which saves the previous lien and reloads the
' fee rows, and selecting a fee row sets CurrentLienFee in the same way. Each row's UserData holds
' the business object it shows, and RefreshRowfg and RefreshRowFee copy that object's values into
' cells. Change events from the current lien and case keep the cells in step, and most methods
' first check BugOfffg or BugOffFee so nothing runs once those controls are disposed.
Imports System.Linq.Enumerable
Imports FENRIZA.Court.Business
Imports System.Collections.ObjectModel
Imports FENRIZA.GalsaLix
Imports System.ComponentModel
Imports FENRIZA.DradaNo
Imports C1.Win.C1FlexGrid
Imports FENRIZALib.Conversion

<System.ComponentModel.ToolboxItem(False)> _
Public Class ucCaseLien
    Inherits FENRIZAUserControl

    ''' <summary>
    ''' Column indexes for fg; column 0 is the fixed column, and RefreshRowfg and the edit handlers
    ''' switch on these values.
    ''' </summary>
    Private Enum fgCol
        Fixed = 0
        LienAmount = 1
        LienDate = 2
        InterestDate = 3
        Description = 4
        Satisfy = 5
        SatisfyDate = 6
        VacatedDate = 7
        Created = 8
    End Enum

    ''' <summary>
    ''' Column indexes for fgFee; fgFee_BeforeEdit allows edits only in ISuspend, so the other
    ''' columns are display only.
    ''' </summary>
    Private Enum fgFeeCol
        Fixed = 0
        Fee = 1
        Count = 2
        TotalDue = 3
        AmountDue = 4
        ISuspend = 5
    End Enum

    ''' <summary>
    ''' Shared by every instance. Each constructor overwrites it, with the program's globals when
    ''' none are passed.
    ''' </summary>
    Private Shared Globals As cGlobal = Nothing

    ''' <summary>
    ''' CaseObject is assigned after InitializeComponent because its setter runs SetupDisplay, which
    ''' reads fg and lblCaseNumber. Since _case is still Nothing at that point, the setter saves
    ''' nothing.
    ''' </summary>
    Public Sub New(ByVal pCase As cCase, Optional ByVal cglobals As cGlobal = Nothing)

        Globals = If(cglobals, CourtGlobal.Globals)
        ' This call is required by the Windows Form Designer. 
        InitializeComponent()
        Me.CaseObject = pCase
    End Sub

    ''' <summary>
    ''' Declared WithEvents, so reassigning these fields moves the handlers below from the old
    ''' object to the new one.
    ''' </summary>
    Private WithEvents _case As cCase = Nothing
    Private WithEvents _lien As cCaseLien = Nothing
    Private WithEvents _lienFee As cCaseLienCaseFee = Nothing

    ''' <summary>
    ''' True only while LoadFG or LoadFGFee adds rows; each Finally resets it even if loading
    ''' throws.
    ''' </summary>
    Private _loadingfg As Boolean = False
    Private _loadingfgfee As Boolean = False
    ''' <summary>
    ''' One editor instance is shared by all four date columns: fg_StartEdit loads its Value and
    ''' installs it as fg.Editor, and fg_AfterEdit reads Value back into the lien.
    ''' </summary>
    Private _dateEditor As New CourtDateBox

    Private _editingLien As Boolean = False
    Private _editingLienFee As Boolean = False

    Private Event PaymentPlanChanged(ByVal list As List(Of Integer))

    ''' <summary>
    ''' Updates the row at fg.Row on the assumption that it shows CurrentLien, a pairing that
    ''' fg_AfterRowColChange maintains. LienAmount writes one cell directly, and the other handled
    ''' properties redraw the whole row.
    ''' </summary>
    Private Sub _lien_PropertyChanged(sender As Object, e As PropertyChangedEventArgs) Handles _lien.PropertyChanged
        If BugOffFee() Then Return
        If BugOfffg() Then Return

        If IndexOutOfRangefg(fg.Row) Then Exit Sub
        Select Case e.PropertyName
            Case "LienAmount"
                fg.Rows(fg.Row).Item(fgCol.LienAmount) = CurrentLien.LienAmount

            Case "LienDate"
                RefreshRowfg(fg.Row)
            Case "Description"
                RefreshRowfg(fg.Row)

            Case "SatisfyDate"
                RefreshRowfg(fg.Row)
                ' A satisfy-date or interest-date change can alter fee suspension and amounts, so
                ' every fee row is redrawn. The loop starts at 0, but RefreshRowFee skips fixed
                ' rows through IndexOutOfRangeFee.
                For index As Integer = 0 To fgFee.Rows.Count - 1
                    RefreshRowFee(index)
                Next
            Case "InterestStartDate"
                RefreshRowfg(fg.Row)
                For index As Integer = 0 To fgFee.Rows.Count - 1
                    RefreshRowFee(index)
                Next
            Case "VacatedDate"
                RefreshRowfg(fg.Row)

        End Select
    End Sub

    ''' <summary>
    ''' Listen for suspend changes.
    ''' </summary>
    Private Sub _case_ChildChanged(ByVal sender As Object, e As SharedRemoting.BaseItemChangedEventArgs) Handles _case.ChildChanged
        ' Only Suspend changes on cCaseFeeInterest items matter here. The fee rows are rebuilt and
        ' the first data row is selected, not the one selected before.
        If Not TypeOf (e.Item) Is cCaseFeeInterest Then Return
        If BugOffFee() Then Return

        Select Case e.PropertyName
            Case "Suspend"
                SetupDisplayLienFee()
        End Select
    End Sub

    Public Property CaseObject() As cCase
        Get
            Return _case
        End Get
        Set(Value As cCase)
            ' The outgoing case is saved before the switch; on first assignment it is Nothing, so
            ' nothing is saved.
            If _case IsNot Nothing Then _case.Save()
            _case = Value
            SetupDisplay()
        End Set
    End Property

    Public Property CurrentLien() As cCaseLien
        Get
            Return _lien
        End Get
        Set(ByVal value As cCaseLien)
            ' Saves the outgoing lien and rebuilds the fee rows for the new one; assigning Nothing
            ' leaves the fee rows empty.
            If _lien IsNot Nothing Then _lien.Save()
            _lien = value
            SetupDisplayLienFee()
        End Set
    End Property

    Public Property CurrentLienFee() As cCaseLienCaseFee
        Get
            Return _lienFee
        End Get
        Set(ByVal value As cCaseLienCaseFee)
            ' Only saves the outgoing fee; unlike the other setters, it does not redraw anything.
            If _lienFee IsNot Nothing Then _lienFee.Save()
            _lienFee = value
        End Set
    End Property

    ''' <summary>
    ''' rowToSelect picks the row to select after reloading; otherwise the first data row is chosen.
    ''' For example, with one fixed row and three liens, Count 4 exceeds Fixed 1, so row 1 is
    ''' selected and btnEdit is enabled. With no liens, fg.Row stays -1 and btnEdit stays disabled.
    ''' </summary>
    Private Sub SetupDisplay(Optional ByVal rowToSelect As Integer = -1)
        btnEdit.Enabled = False
        If BugOfffg() Then Exit Sub

        ClearFG()
        LoadFG()
        fg.Row = -1
        If rowToSelect > -1 Then
            fg.Row = rowToSelect
            btnEdit.Enabled = True
        ElseIf fg.Rows.Count > fg.Rows.Fixed Then
            fg.Row = fg.Rows.Fixed
            btnEdit.Enabled = True
        End If
        If CaseObject IsNot Nothing Then
            lblCaseNumber.Text = CaseObject.CaseNumber
        Else
            lblCaseNumber.Text = ""
        End If

    End Sub

    Private Sub LoadFG()
        If BugOfffg() Then Exit Sub

        Try
            _loadingfg = True
            Dim row As Row = Nothing
            If CaseObject IsNot Nothing Then

                'Add the case's liens
                For Each lien As cCaseLien In CaseObject.CaseLiens
                    ' Called on each lien before its row is filled, so the amount and satisfy date
                    ' shown are the values after this call.
                    lien.SetLienAmountAndSatisfyDate()
                    row = fg.Rows.Add
                    ' UserData links the row to its lien; RefreshRowfg and fg_AfterRowColChange
                    ' read it back with TryCast.
                    row.UserData = lien
                    RefreshRowfg(row.Index)
                Next
            End If
            row = Nothing
        Catch e As Exception
            Throw
        Finally
            _loadingfg = False
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as SetupDisplay, for fgFee and without touching btnEdit.
    ''' </summary>
    Private Sub SetupDisplayLienFee(Optional ByVal rowToSelect As Integer = -1)

        If BugOffFee() Then Exit Sub

        ClearfgFee()
        LoadFGFee()

        fgFee.Row = -1
        If rowToSelect > -1 Then
            fgFee.Row = rowToSelect
        ElseIf fgFee.Rows.Count > fgFee.Rows.Fixed Then
            fgFee.Row = fgFee.Rows.Fixed
        End If

    End Sub

    Private Sub LoadFGFee()
        If BugOffFee() Then Exit Sub

        Try
            _loadingfgfee = True
            Dim row As Row = Nothing
            If CurrentLien IsNot Nothing Then

                'Add the lien's associated fees
                For Each lienCaseFee As cCaseLienCaseFee In CurrentLien.CaseLienCaseFees
                    row = fgFee.Rows.Add
                    row.UserData = lienCaseFee
                    RefreshRowFee(row.Index)
                Next
            End If
            row = Nothing
        Catch e As Exception
            Throw
        Finally
            _loadingfgfee = False
        End Try
    End Sub


    ''' <summary>
    ''' True once fg is disposed or disposing; callers exit early so events raised during teardown
    ''' leave fg alone.
    ''' </summary>
    Private Function BugOfffg() As Boolean
        Return fg.IsDisposed OrElse fg.Disposing
    End Function
    ''' <summary>
    ''' Valid data rows run from Rows.Fixed to Count - 1. With Fixed 1 and Count 4, rows 1 to 3
    ''' pass, while -1 (no selection) and 0 (header) are rejected; a disposed fg also counts as out
    ''' of range.
    ''' </summary>
    Private Function IndexOutOfRangefg(ByVal index As Integer) As Boolean
        Return BugOfffg() OrElse index < fg.Rows.Fixed OrElse index > fg.Rows.Count - 1
    End Function

    Private Sub ClearFG()
        If BugOfffg() Then Exit Sub

        ' UserData is cleared on every row, fixed rows included, before the data rows are dropped,
        ' so no row keeps its lien.
        For index As Integer = 0 To fg.Rows.Count - 1
            fg.Rows(index).UserData = Nothing
        Next

        fg.Rows.Count = fg.Rows.Fixed
    End Sub

    Private Sub RefreshRowfg(index As Integer)
        If IndexOutOfRangefg(index) Then Exit Sub

        Dim row As Row = fg.Rows(index)
        Dim lien As cCaseLien = TryCast(row.UserData, cCaseLien)

        If lien Is Nothing Then Exit Sub
        With lien
            row.Item(fgCol.LienAmount) = .LienAmount
            row.Item(fgCol.LienDate) = If(.LienDate > Date.MinValue, .LienDate, Date.MinValue)
            row.Item(fgCol.InterestDate) = If(.InterestStartDate > Date.MinValue, .InterestStartDate, Date.MinValue)
            row.Item(fgCol.Description) = .Description
            ' The Satisfy check box is derived: it is ticked exactly when SatisfyDate is past
            ' Date.MinValue.
            row.Item(fgCol.Satisfy) = .SatisfyDate > Date.MinValue
            ' Unset dates show as an empty string, and set ones as short-date text.
            row.Item(fgCol.SatisfyDate) = If(.SatisfyDate > Date.MinValue, .SatisfyDate.ToShortDateString, "")
            row.Item(fgCol.VacatedDate) = If(.VacatedDate > Date.MinValue, .VacatedDate.ToShortDateString, "")
            ' IIf evaluates both branches; an unset create date leaves the cell as Nothing.
            row.Item(fgCol.Created) = IIf(.CreateDate > Date.MinValue, .CreateDate, Nothing)
        End With
    End Sub

    ''' <summary>
    ''' Edits are written to CurrentLien, not to the row's UserData, so this relies on the edited
    ''' row being the selected one. Date columns take _dateEditor.Value rather than the cell text.
    ''' </summary>
    Private Sub fg_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.AfterEdit
        If IndexOutOfRangefg(e.Row) Then Exit Sub
        If CurrentLien Is Nothing Then Exit Sub

        Dim row As Row = fg.Rows(e.Row)
        Select Case e.Col
            Case fgCol.Description
                CurrentLien.Description = StringFromObject(row.Item(fgCol.Description))

            Case fgCol.LienDate
                CurrentLien.LienDate = _dateEditor.Value
            Case fgCol.InterestDate
                CurrentLien.InterestStartDate = _dateEditor.Value
                ' After InterestStartDate is set, ChangeInterestStartDate is called with that same
                ' value.
                CurrentLien.ChangeInterestStartDate(CurrentLien.InterestStartDate)
            Case fgCol.Satisfy
                ' Ticking an unsatisfied lien stamps the database's current time and suspends
                ' interest on the lien's fees, and unticking a satisfied one clears the date and
                ' unsuspends. Any other combination changes nothing, so suspension changes only on
                ' a real transition.
                If CBoolFromObj(row.Item(fgCol.Satisfy)) Then
                    If CurrentLien.SatisfyDate = Date.MinValue Then
                        CurrentLien.SatisfyDate = Globals.Database.GetCurrentDateTime
                        CurrentLien.CaseLienCaseFees.SuspendInterest()
                    End If
                Else
                    If CurrentLien.SatisfyDate > Date.MinValue Then
                        CurrentLien.SatisfyDate = Date.MinValue
                        CurrentLien.CaseLienCaseFees.UnSuspendInterest()
                    End If
                End If
            Case fgCol.SatisfyDate
                ' Editing the date directly does not suspend or unsuspend interest; it only keeps
                ' the check box in step, and a Date.MinValue result clears both cells.
                CurrentLien.SatisfyDate = _dateEditor.Value
                If CurrentLien.SatisfyDate <> Date.MinValue Then
                    row.Item(fgCol.Satisfy) = True
                Else
                    row.Item(fgCol.SatisfyDate) = Nothing
                    row.Item(fgCol.Satisfy) = False
                End If

            Case fgCol.VacatedDate
                CurrentLien.VacatedDate = _dateEditor.Value
        End Select
        row = Nothing

    End Sub

    ''' <summary>
    ''' Keeps CurrentLien paired with the selected row. A header row or no selection sets Nothing,
    ''' which through the setter saves the previous lien and empties the fee rows.
    ''' </summary>
    Private Sub fg_AfterRowColChange(sender As System.Object, e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fg.AfterRowColChange

        If IndexOutOfRangefg(e.NewRange.r1) Then
            Me.CurrentLien = Nothing
            Exit Sub
        End If
        Me.CurrentLien = TryCast(fg.Rows(e.NewRange.r1).UserData, cCaseLien)
    End Sub

    Private Sub fg_BeforeEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.BeforeEdit
        If IndexOutOfRangefg(e.Row) Then
            e.Cancel = True
            Exit Sub
        End If
        If CurrentLien Is Nothing Then e.Cancel = True

        ' LienAmount and Created are read only. The interest date is locked when the lien's
        ' interest type must stay synchronized with the judgment date.
        Select Case e.Col
            Case fgCol.LienAmount, fgCol.Created
                e.Cancel = True
            Case fgCol.InterestDate

                ' The lookup runs only for known interest type IDs; an unknown type leaves the
                ' column editable.
                If Globals.InterestTypes.Contains(CurrentLien.InterestTypeID) Then
                    If DirectCast(Globals.InterestTypes(CurrentLien.InterestTypeID), cBaseInterestType).SynchronizeWithJudgmentDate Then
                        e.Cancel = True
                        MessageBox.Show("This interest type requires that the Lien date and Interest Start date remain synchronized.  Please change the Lien date instead.", "Lien Date To Remain Synhronized", MessageBoxButtons.OK, MessageBoxIcon.Information)

                        ' Moves the cursor to the next column, Description, so the locked cell is
                        ' not left active.
                        fg.Col += 1

                    End If
                End If

            Case fgCol.Description, fgCol.LienDate, fgCol.Satisfy, fgCol.SatisfyDate, fgCol.VacatedDate
                'Editable

        End Select

    End Sub

    Private Sub fg_StartEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.StartEdit

        If IndexOutOfRangefg(e.Row) Then
            e.Cancel = True
            Exit Sub
        End If
        If CurrentLien Is Nothing Then e.Cancel = True

        ' The database's current time is the starting value for any date column whose lien date is
        ' unset.
        Dim DateEditorValue As Date = Globals.Database.GetCurrentDateTime()

        ' For date columns, the shared editor opens on the lien's stored date or on the current
        ' time, and it is installed as the editor. For example, an unset VacatedDate opens at the
        ' current time; other columns keep the default editor.
        Select Case e.Col
            Case fgCol.LienDate
                _dateEditor.Value = CDateFromObj(IIf(CurrentLien.LienDate > Date.MinValue, CurrentLien.LienDate, DateEditorValue))
                fg.Editor = _dateEditor
            Case fgCol.InterestDate
                _dateEditor.Value = CDateFromObj(IIf(CurrentLien.InterestStartDate > Date.MinValue, CurrentLien.InterestStartDate, DateEditorValue))
                fg.Editor = _dateEditor

            Case fgCol.SatisfyDate
                _dateEditor.Value = CDateFromObj(IIf(CurrentLien.SatisfyDate > Date.MinValue, CurrentLien.SatisfyDate, DateEditorValue))
                fg.Editor = _dateEditor

            Case fgCol.VacatedDate
                _dateEditor.Value = CDateFromObj(IIf(CurrentLien.VacatedDate > Date.MinValue, CurrentLien.VacatedDate, DateEditorValue))
                fg.Editor = _dateEditor

        End Select

    End Sub

#Region " Fees Grid "

    Private Function BugOffFee() As Boolean
        Return fgFee.IsDisposed OrElse fgFee.Disposing
    End Function
    ''' <summary>
    ''' Same range rule as IndexOutOfRangefg, applied to fgFee.
    ''' </summary>
    Private Function IndexOutOfRangeFee(ByVal index As Integer) As Boolean
        Return BugOffFee() OrElse index < fgFee.Rows.Fixed OrElse index > fgFee.Rows.Count - 1
    End Function

    Private Sub ClearfgFee()
        If BugOffFee() Then Exit Sub

        For index As Integer = 0 To fgFee.Rows.Count - 1
            fgFee.Rows(index).UserData = Nothing
        Next

        fgFee.Rows.Count = fgFee.Rows.Fixed
    End Sub

    ''' <summary>
    ''' Amounts are read from the case fee that matches CaseFeeID in CaseObject.CaseFees; if none is
    ''' found, the row's cells are left as they were.
    ''' </summary>
    Private Sub RefreshRowFee(index As Integer)
        If IndexOutOfRangeFee(index) Then Exit Sub

        Dim row As Row = fgFee.Rows(index)
        Dim lienCaseFee As cCaseLienCaseFee = TryCast(row.UserData, cCaseLienCaseFee)

        If lienCaseFee Is Nothing Then Exit Sub

        With lienCaseFee
            Dim caseFee As cCaseFee = CaseObject.CaseFees(.CaseFeeID)
            If caseFee IsNot Nothing Then
                row.Item(fgFeeCol.Fee) = caseFee.ToString
                row.Item(fgFeeCol.Count) = caseFee.Count
                row.Item(fgFeeCol.TotalDue) = caseFee.TotalFee
                row.Item(fgFeeCol.AmountDue) = caseFee.AmountOutstanding


                ' The suspend flag comes from the case fee's interest record for this lien's ID,
                ' so each lien shows its own flag; with no record, the box is unticked.
                Dim ftIntcur As cCaseFeeInterest = caseFee.CaseFeeInterests.GetByCaseLienID(.ParentCaseLienCaseFees.ParentCaseLien.ID)

                If ftIntcur IsNot Nothing Then

                    row.Item(fgFeeCol.ISuspend) = ftIntcur.Suspend
                Else
                    row.Item(fgFeeCol.ISuspend) = False
                End If
                ftIntcur = Nothing

            End If


        End With
    End Sub

    Private Sub fgFee_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgFee.AfterEdit
        If IndexOutOfRangeFee(e.Row) Then Exit Sub

        Select Case e.Col

            Case fgFeeCol.ISuspend

                ' The new check-box state goes to the case together with the current lien and fee.
                ' If the case then reports a Suspend change, _case_ChildChanged rebuilds the fee
                ' rows.
                Dim suspend As Boolean = CBoolFromObj(fgFee.Rows(e.Row).Item(e.Col))

                Me.CaseObject.EditSuspendInterest(Me.CurrentLien, Me.CurrentLienFee, suspend)

        End Select

    End Sub

    ''' <summary>
    ''' Keeps CurrentLienFee paired with the selected fee row, clearing it for header rows or no
    ''' selection.
    ''' </summary>
    Private Sub fgFee_AfterRowColChange(sender As Object, e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgFee.AfterRowColChange
        If IndexOutOfRangeFee(e.NewRange.r1) Then
            Me.CurrentLienFee = Nothing
            Exit Sub
        End If
        Me.CurrentLienFee = TryCast(fgFee.Rows(e.NewRange.r1).UserData, cCaseLienCaseFee)
    End Sub

    Private Sub fgFee_BeforeEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgFee.BeforeEdit
        If IndexOutOfRangeFee(e.Row) Then
            e.Cancel = True
            Exit Sub
        End If
        If CurrentLienFee Is Nothing Then
            e.Cancel = True
            Exit Sub
        End If

        ' Only the interest-suspend check box is editable, and only once a fee row is selected.
        Select Case e.Col
            Case fgFeeCol.ISuspend
                'Do Nothing
            Case Else
                e.Cancel = True
        End Select

    End Sub

#End Region

    Private Sub utmMain_ToolClick(sender As Object, e As ToolStripItemClickedEventArgs) Handles utmMain.ItemClicked
        ' Dispatches on the clicked item's Name; names not listed are ignored.
        Select Case e.ClickedItem.Name
            Case "btnAdd"
                AddLien()
            Case "btnDelete"
                DeleteLien()

            Case "btnCreatePaymentPlan"
                CreatePaymentPlan()
            Case "btnEdit"
                EditLien()

            Case "btnVacate"
                VacateLien()
        End Select
    End Sub
    Private Sub CreatePaymentPlan()
        If CurrentLien Is Nothing Then
            MessageBox.Show("No lien selected!", "Cannot Perform Operation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Allows one payment plan per lien: a plan with the same CaseLienID already on the case
        ' stops the operation. Otherwise a "Judgment" plan is created, linked to this case if not
        ' already present, and scheduled.
        If CaseObject IsNot Nothing Then
            'First determine if a payment plan has already been created against this lien.

            Dim existingPaymentPlan As cPaymentPlan = CaseObject.PaymentPlans.Where(Function(x) x.CaseLienID = CurrentLien.CaseLienID).FirstOrDefault
            If existingPaymentPlan IsNot Nothing Then
                MessageBox.Show("Payment plan " & existingPaymentPlan.ID.ToString & " has already been created for this lien.", "Cannot Perform Operation", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            'Add a new payment plan collection item
            Dim newPaymentPlan As cPaymentPlan = CaseObject.PaymentPlans.CreateNew()

            'Add the first case to the new payment plan
            With newPaymentPlan
                .CaseLienID = CurrentLien.CaseLienID
                .PaymentPlanType = "Judgment"

                If .PaymentPlanCases.Where(Function(x) x.CaseID = CaseObject.CaseID).FirstOrDefault Is Nothing Then
                    With .PaymentPlanCases.CreateNew
                        .CaseID = CaseObject.CaseID

                    End With
                End If
            End With

            'Create payment plan schedule item with the info we currently have
            SetupAndSavePaymentPlan(Globals.Database.GetCurrentDateTime().AddMonths(3), newPaymentPlan)

            'Save all changes
            CaseObject.PaymentPlans.Save()

        End If
    End Sub

    ''' <summary>
    ''' The total is taken first from the outstanding amounts of the lien's fees, and it becomes
    ''' both TermAmount and the single schedule item's AmountDue. The plan is saved before its
    ''' PaymentPlanID is copied onto case fees, plan cases and the schedule.
    ''' </summary>
    Private Sub SetupAndSavePaymentPlan(startDate As Date, ByRef paymentPlan As cPaymentPlan)
        Try

            Dim modifiedPaymentCaseIds As New List(Of Integer)
            Dim totalDue As Decimal = 0

            totalDue = CaseObject.CaseFees.GetTotalAmountOutstanding(CurrentLien.CaseLienCaseFees.Select(Function(x) x.CaseFeeID).ToList)

            'Add some additional required attributes to the payment object before saving
            With paymentPlan
                .PartyID = CaseObject.FirstDefendantID
                .Status = "ACTIVE"
                .Save()
                .InterestRate = CurrentLien.LienPercentage
                ' Per-diem is the yearly rate divided by 365, rounded to 8 places away from zero;
                ' for example, a rate of 9 gives 0.02465753.
                .PerDiem = Math.Round(.InterestRate / 365, 8, MidpointRounding.AwayFromZero)

                CaseObject.CaseFees.SetPaymentPlanIDOnCaseFees(paymentPlan.FakePaymentPlanCaseFees.GetCaseFees(CaseObject.CaseID), .PaymentPlanID)

                CaseObject.Save()

                'Set the correct total due (just in case it changed because of an interest application on case fee) and save
                .TermAmount = totalDue
                .Save()
            End With

            Dim caseFee As cCaseFee = Nothing

            'Loop through the lien's fees and add them to the new payment plan object
            For Each caselienfee As cCaseLienCaseFee In CurrentLien.CaseLienCaseFees
                ' Each lien fee is reloaded as a new cCaseFee; only those whose Load returns a
                ' positive value are stamped with the plan ID and added.
                caseFee = New cCaseFee(Globals.Database, Globals)
                If caseFee.Load(caselienfee.CaseFeeID) > 0 Then
                    caseFee.PaymentPlanID = paymentPlan.PaymentPlanID
                    paymentPlan.CaseFees.Add(caseFee)
                End If
            Next

            ' Stamps the plan ID on each plan case and collects their case IDs for the change
            ' notification at the end.
            For Each pPlanCase As cPaymentPlanCase In paymentPlan.PaymentPlanCases
                pPlanCase.PaymentPlanID = paymentPlan.PaymentPlanID
                modifiedPaymentCaseIds.Add(pPlanCase.CaseID)
            Next

            paymentPlan.PaymentPlanCases.Save()

            'Finally, create the single schedule item
            Dim paymentPlanSchedule As cPaymentPlanSchedule = paymentPlan.PaymentPlanSchedules.CreateNew

            With paymentPlanSchedule
                .PaymentPlanID = paymentPlan.PaymentPlanID
                ' The due date is moved past weekends and holidays by Globals, and BaseDueDate
                ' starts out equal to it.
                .PaymentDueDate = Globals.GetNextNonWeekendNonHolidayDate(startDate)
                .BaseDueDate = .PaymentDueDate
                .AmountDue = totalDue
                .PaidAmount = Decimal.Zero
                .InterestRate = paymentPlan.InterestRate
                .PerDiem = paymentPlan.PerDiem
            End With

            paymentPlan.CaseFees.Save()
            paymentPlan.PaymentPlanSchedules.Save()
            ' The child collections are saved before SetTotalAmountDue runs and the plan gets its
            ' final save.
            paymentPlan.SetTotalAmountDue()
            paymentPlan.Save()

            ' Notifies listeners on the case with the affected case IDs under the name
            ' "CaseLienPaymentPlanAdd".
            CaseObject.RaiseThePropertyChangedEvent(modifiedPaymentCaseIds, New PropertyChangedEventArgs("CaseLienPaymentPlanAdd"))

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Raised after a lien is added through the dialog and the lien rows are rebuilt.
    ''' </summary>
    Public Event LienAdded(ByVal sender As Object, ByVal e As EventArgs)
    Private Sub AddLien()
        If BugOfffg() Then Exit Sub
        If BugOffFee() Then Exit Sub

        If CaseObject Is Nothing Then Exit Sub

        ' Cancelling the dialog changes nothing. On OK, the lien is added, interest is applied
        ' across the case's fees, and the rows are rebuilt with the first lien selected before
        ' LienAdded fires.
        Using frmAddLien As New frmAddLien(CaseObject, Globals)
            If frmAddLien.ShowDialog() = DialogResult.OK Then
                CaseObject.CaseLiens.AddLien(frmAddLien.InterestStartDate,
                                            frmAddLien.JudgementDate,
                               frmAddLien.SelectedFees,
                               frmAddLien.SelectedInterestType,
                               frmAddLien.Percentagerate,
                               frmAddLien.Description,
                               frmAddLien.SuspendInterest)
                CaseObject.CaseFees.ApplyInterest()
                SetupDisplay()
                RaiseEvent LienAdded(Me, EventArgs.Empty)
            End If

        End Using

    End Sub

    Private Sub DeleteLien()

        If CurrentLien Is Nothing Then
            MessageBox.Show("No lien selected!", "Cannot Perform Operation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Deletion needs a Yes confirmation; the lien rows are then rebuilt and the first
        ' remaining lien is selected.
        If MessageBox.Show("Are you sure you want to delete this lien?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            CaseObject.DeleteLien(CurrentLien)
            SetupDisplay()
        End If

    End Sub

    Private Sub EditLien()
        If BugOfffg() Then Exit Sub
        If BugOffFee() Then Exit Sub

        If CaseObject Is Nothing Then Exit Sub

        If CurrentLien Is Nothing Then
            MessageBox.Show("No lien selected!", "Cannot Perform Operation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The dialog opens on CurrentLien; on OK the case updates that lien and the rows are
        ' rebuilt. Unlike AddLien, no interest is applied and no event is raised.
        Using frmEditLien As New frmEditLien(CaseObject, CurrentLien, Globals)
            If frmEditLien.ShowDialog() = DialogResult.OK Then
                CaseObject.UpdateLien(CurrentLien, frmEditLien.InterestStartDate, frmEditLien.JudgementDate,
                                            frmEditLien.SelectedFees,
                                            frmEditLien.SelectedInterestType, frmEditLien.Percentagerate, frmEditLien.Description)
                SetupDisplay()

            End If
        End Using


    End Sub

    Private Sub VacateLien()
        If BugOfffg() Then Exit Sub
        If BugOffFee() Then Exit Sub
        If CaseObject Is Nothing Then Exit Sub

        If CurrentLien Is Nothing Then
            MessageBox.Show("No lien selected!", "Cannot Perform Operation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Needs a Yes confirmation. The rows are not rebuilt here, so the vacated-date cell
        ' changes only through _lien_PropertyChanged if the lien reports that property.
        If MessageBox.Show("Are you sure you wish to vacate this lien?", "Confirm Action", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            CaseObject.VacateLien(CurrentLien)
        End If


    End Sub

End Class
