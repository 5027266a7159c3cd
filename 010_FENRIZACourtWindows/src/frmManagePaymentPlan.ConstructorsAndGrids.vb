' Builds the payment plan form and keeps its three grids in step with the plan: fgCases holds the
' plan's cases, fgCaseFee holds the fees of the case selected in fgCases, and fgSchedule holds the
' plan's schedules. Every constructor runs InitializeComponent, cuts the case and schedule grids
' back to one row, and calls CreateStyles before SetupDisplay; the case-id constructors then add
' cases through AddCase. LoadGrids refills the cases and schedules from PaymentPlan and the
' _globalCases cache, then fills the party and plan type combos from the first case. When a fee is
' added, saved or removed, the handlers set fgCases.Row to -1 and back so the row change handling
' runs again for the same case.
Imports C1.Win.C1FlexGrid
Imports Infragistics.Win.UltraWinToolbars
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.DataLayer
Imports FENRIZA.Shared
Imports System.Collections.Generic
Imports System.ComponentModel
Imports FENRIZA.SharedRemoting

Partial Public Class frmManagePaymentPlan
    Inherits FENRIZA.DradaNo.FENRIZAForm

#Region "Declarations"

    ''' <summary>
    ''' Backing field for OpenMode; assigning through the property also runs SetControls.
    ''' </summary>
    Private _openMode As PlanOpenMode = PlanOpenMode.None
    Private mbTextChanged As Boolean = False
    Private _ShowPnlButtons As Boolean = False
#End Region

#Region "Constructors"
    Public Sub New()
        MyBase.New

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        chkSentToCollections.Text = "Send To Collections"
        ' Cutting the count to one drops any rows left by the designer and keeps only the header
        ' row.
        fgCases.Rows.Count = 1
        fgSchedule.Rows.Count = 1
        ' Runs before SetupDisplay so the "DoNotSelectPayee" style already exists when any fee row
        ' is drawn.
        CreateStyles()
        SetupDisplay()
    End Sub
    Public Sub New(ByVal plan As cPaymentPlan)
        MyBase.New

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        chkSentToCollections.Text = "Send To Collections"
        ' Assigns the field directly, so the PaymentPlan setter, which saves an outgoing plan,
        ' does not run here.
        _plan = plan
        fgCases.Rows.Count = 1
        fgSchedule.Rows.Count = 1
        CreateStyles()
        SetupDisplay()
    End Sub

    Public Sub New(ByVal pCaseID As Integer)
        MyBase.New

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        chkSentToCollections.Text = "Send To Collections"
        ' Goes through the property, so SetControls runs even though None is already the default.
        OpenMode = PlanOpenMode.None
        fgCases.Rows.Count = 1
        fgSchedule.Rows.Count = 1
        CreateStyles()
        SetupDisplay()
        ' Runs last, after the grids, styles and display have been prepared.
        AddCase(pCaseID, False)
    End Sub

    Public Sub New(ByVal pCaseIDs As List(Of Integer))
        MyBase.New

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        chkSentToCollections.Text = "Send To Collections"
        OpenMode = PlanOpenMode.None
        fgCases.Rows.Count = 1
        fgSchedule.Rows.Count = 1
        CreateStyles()
        SetupDisplay()
        ' Ids are added in list order, and any duplicates are passed to AddCase unchanged.
        For Each caseID In pCaseIDs
            AddCase(caseID, False)
        Next
    End Sub

#End Region

    ''' <summary>
    ''' Reacts only to AmountOutstanding or Assessed changes on a fee. It redraws that fee's row and
    ''' recalculates the payments. It also refreshes the owning case row, but only when the fee's
    ''' collection belongs to a cCase.
    ''' </summary>
    Private Sub HandleCaseChildChanged(sender As Object, e As BaseItemChangedEventArgs)
        If TypeOf e.Item Is cCaseFee Then
            Select Case e.PropertyName
                Case "AmountOutstanding", "Assessed"
                    RefreshCaseFeeRow(TryCast(e.Item, cCaseFee))
                    Me.CalculateAmountsAndPopulatefgPayments()
                    If e.Item.ParentCollection IsNot Nothing AndAlso TypeOf e.Item.ParentCollection.ParentItem Is cCase Then
                        RefreshCaseRow(TryCast(e.Item.ParentCollection.ParentItem, cCase))
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Reacts only to fees that have an ID, and only when the fee belongs to the case selected in
    ''' fgCases. Setting Row to -1 and then back makes it a real change, so the row change handling
    ''' reloads the fee grid.
    ''' </summary>
    Private Sub HandleCaseChildAdded(sender As Object, e As ItemAddedEventArgs)
        Dim index As Integer = fgCases.Row
        If TypeOf e.ItemAdded Is cCaseFee Then
            If e.ItemAdded.ID > 0 AndAlso
                    fgCases.Row >= 0 AndAlso
                    TypeOf fgCases.Rows(fgCases.Row).UserData Is cCase AndAlso
                    DirectCast(e.ItemAdded, cCaseFee).CaseID = DirectCast(fgCases.Rows(fgCases.Row).UserData, cCase).CaseID Then

                fgCases.Row = -1
                fgCases.Row = index
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same reselect as HandleCaseChildAdded, except that the fee's ID is not checked.
    ''' </summary>
    Private Sub HandleCaseNewChildSaved(sender As Object, e As ItemAddedEventArgs)
        Dim index As Integer = fgCases.Row
        If TypeOf e.ItemAdded Is cCaseFee Then
            If fgCases.Row >= 0 AndAlso
                    TypeOf fgCases.Rows(fgCases.Row).UserData Is cCase AndAlso
                    DirectCast(e.ItemAdded, cCaseFee).CaseID = DirectCast(fgCases.Rows(fgCases.Row).UserData, cCase).CaseID Then
                fgCases.Row = -1
                fgCases.Row = index
            End If
        End If
    End Sub

    ''' <summary>
    ''' Acts only while a cCase row is selected. A removed fee is then dropped from the plan's
    ''' per-case fee selection, and payments are recalculated only when it was selected. The fee
    ''' grid is reloaded only when the fee belongs to the selected case.
    ''' </summary>
    Private Sub HandleCaseChildRemoved(sender As Object, e As ItemRemovedEventArgs)
        Dim index As Integer = fgCases.Row
        If TypeOf e.ItemRemoved Is cCaseFee Then
            If fgCases.Row >= 0 AndAlso
                    TypeOf fgCases.Rows(fgCases.Row).UserData Is cCase Then
                If PaymentPlan.FakePaymentPlanCaseFees.CaseFees(DirectCast(e.ItemRemoved, cCaseFee).CaseID).Contains(e.ItemRemoved.ID) Then
                    PaymentPlan.FakePaymentPlanCaseFees.CaseFees(DirectCast(e.ItemRemoved, cCaseFee).CaseID).Remove(e.ItemRemoved.ID)
                    Me.CalculateAmountsAndPopulatefgPayments()
                End If
                If DirectCast(e.ItemRemoved, cCaseFee).CaseID = DirectCast(fgCases.Rows(fgCases.Row).UserData, cCase).CaseID Then
                    fgCases.Row = -1
                    fgCases.Row = index
                End If
            End If
        End If
    End Sub

#Region "Properties"
    ''' <summary>
    ''' Gives 0 while no plan is loaded.
    ''' </summary>
    Public ReadOnly Property PaymentPlanID() As Integer
        Get
            If Me.PaymentPlan IsNot Nothing Then Return Me.PaymentPlan.PaymentPlanID
            Return 0
        End Get
    End Property

    ''' <summary>
    ''' The button panel and the single save button are shown alternately: showing the panel hides
    ''' btnSavePaymentPlan.
    ''' </summary>
    Public Property ShowPnlButtons As Boolean
        Get
            Return _ShowPnlButtons
        End Get
        Set(value As Boolean)
            _ShowPnlButtons = value
            pnlButtons.Visible = _ShowPnlButtons
            If _ShowPnlButtons Then
                Me.btnSavePaymentPlan.Visible = False
            Else
                Me.btnSavePaymentPlan.Visible = True
            End If
        End Set
    End Property

    Private Property OpenMode() As PlanOpenMode
        Get
            Return _openMode
        End Get
        Set(ByVal value As PlanOpenMode)
            _openMode = value
            SetControls()
        End Set
    End Property

    Public Property PaymentPlan() As cPaymentPlan
        Get
            Return _plan
        End Get
        Set(ByVal value As cPaymentPlan)
            ' Saves the plan being replaced before the new value is stored, so even assigning
            ' Nothing saves the current plan.
            If PaymentPlan IsNot Nothing Then
                PaymentPlan.Save()
            End If
            _plan = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Cases keyed by CaseID. LoadFgCases and LoadPaymentPlanTypesForBaseCase read plan cases from
    ''' here.
    ''' </summary>
    Private _globalCases As New Dictionary(Of Integer, cCase)
    Private listGlobalCases As New List(Of cCase)
    Private listAdditionalCaseDocketsToAutodocket As New List(Of cCaseDocket)
    Private mbPaymentAmountTextChanged As Boolean = False
    Private _loadingPaymentPlanTypes As Boolean = False


    ''' <summary>
    ''' Cases load before the party and plan type combos, because both read the first case row or
    ''' the cache.
    ''' </summary>
    Private Sub LoadGrids()
        If Me.PaymentPlan Is Nothing Then Return

        ClearfgCases()
        ClearfgSchedule()

        LoadFgCases()
        LoadFgSchedule()
        LoadPartyCombo()
        SetSelectedParty()
        LoadPaymentPlanTypesForBaseCase()
        SetSelectedPaymentPlanType()
    End Sub

    Private Sub SetSelectedPaymentPlanType()
        Try
            ' Trims the stored type before matching the combo value. Any exception from the
            ' assignment is swallowed, leaving the current selection as it was.
            If (Not String.IsNullOrWhiteSpace(Me.PaymentPlan.PaymentPlanType)) Then
                cboPaymentPlanType.SelectedValue = Me.PaymentPlan.PaymentPlanType.Trim()
            End If
        Catch
            'don't puke
        End Try
    End Sub

    Private Sub LoadPaymentPlanTypesForBaseCase()
        ' The first plan case is the base case, and its types are loaded only when that case is in
        ' _globalCases.
        Dim paymentPlanCase = Me.PaymentPlan.PaymentPlanCases.FirstOrDefault()
        If paymentPlanCase IsNot Nothing AndAlso _globalCases.ContainsKey(paymentPlanCase.CaseID) Then
            Dim baseCase = _globalCases(Me.PaymentPlan.PaymentPlanCases.First().CaseID)
            LoadPaymentPlanTypes(baseCase)
        End If
    End Sub

    Private Sub SetSelectedParty()
        ' With no data rows there is no base case, and the party combo is left as it is.
        If fgCases.Rows.Count <= fgCases.Rows.Fixed Then Exit Sub
        Dim baseCase = TryCast(fgCases.Rows(fgCases.Rows.Fixed).UserData, cCase)
        If baseCase IsNot Nothing AndAlso baseCase.FirstDefendant IsNot Nothing Then
            cboParty.SelectedValue = baseCase.FirstDefendant.PartyID
        End If
    End Sub

    Private Sub LoadFgCases()
        Dim row As Row = Nothing
        Dim baseCase As cCase = Nothing

        For Each pcase As cPaymentPlanCase In Me.PaymentPlan.PaymentPlanCases
            row = fgCases.Rows.Add()
            ' Indexing the dictionary throws KeyNotFoundException if the plan case was never added
            ' to _globalCases.
            Dim aCase = DirectCast(_globalCases.Item(pcase.CaseID), cCase)
            row.UserData = aCase
            If baseCase Is Nothing Then
                baseCase = aCase
            End If
            RefreshCaseRow(row.Index)
        Next
        'set the fg row index to the first actual data row, as otherwise the rowcolchange event does not fire...since we set the combo druing that event
        fgCases.Row = -1
        ' With no cases the grid stays at Row -1 and no case is selected.
        If (fgCases.Rows.Count > fgCases.Rows.Fixed) Then
            fgCases.Row = fgCases.Rows.Fixed
        End If
    End Sub

    Private Sub LoadFgSchedule()
        Dim row As Row = Nothing
        For Each schedule As cPaymentPlanSchedule In Me.PaymentPlan.PaymentPlanSchedules
            row = fgSchedule.Rows.Add()
            row.UserData = schedule
            RefreshScheduleRow(row.Index)
        Next

    End Sub

    ''' <summary>
    ''' The header checkbox in column 0 is ticked only when there is at least one data row and every
    ''' data row is ticked. For example, three rows with one unticked give False, and zero data rows
    ''' also give False.
    ''' </summary>
    Private Sub RefreshfgCaseFeesSelectAll()
        Dim bUnCheckedFound As Boolean = False
        If fgCaseFee.Rows.Count > 1 Then
            For indx As Integer = 1 To fgCaseFee.Rows.Count - 1
                Dim bCheck As Boolean = FENRIZALib.Conversion.CBoolFromObj(fgCaseFee.Rows(indx).Item(0))
                If bCheck = False Then
                    bUnCheckedFound = True
                    Exit For
                End If
            Next 'indx
        End If
        If bUnCheckedFound = True Then
            fgCaseFee.Rows(0).Item(0) = False
        ElseIf fgCaseFee.Rows.Count > 1 Then
            fgCaseFee.Rows(0).Item(0) = True
        Else
            fgCaseFee.Rows(0).Item(0) = False
        End If

    End Sub

#Region "LeftHand grid Calculations"


    Private Sub LoadfgCaseFees(ByVal pcase As cCase)
        'we want to clear out the old case row
        'Note: if this gets called during a grid event that caused the current row to change,
        'the current rowcol change event is not called again until control returns from
        'this routine.  
        If fgCaseFee.IsDisposed OrElse fgCaseFee.Disposing Then Exit Sub

        If pcase Is Nothing Then
            ClearfgCaseFee()    'this also clears the combo boxes
            Exit Sub
        End If

        'this is a combo, but assigned during the grid event.  So if we assign the combolist here, the user will not be able to
        'tab to it unless they hit the combo button
        'need to set combo on the case event
        fgCaseFee.Cols(4).ComboList = "..."
        fgCaseFee.Cols(4).AllowEditing = True
        fgCaseFee.Cols(5).ComboList = "..."
        fgCaseFee.Cols(5).AllowEditing = True
        fgCaseFee.CellButtonImage = My.Resources.Menu_Edit_16

        ' Both payee columns are shown only when the GeneratePaymentPlanPayeeChecks setting is on.
        fgCaseFee.Cols(4).Visible = CourtGlobal.Globals.Settings.GeneratePaymentPlanPayeeChecks
        fgCaseFee.Cols(5).Visible = CourtGlobal.Globals.Settings.GeneratePaymentPlanPayeeChecks


        Dim row As Row = Nothing
        For Each pcasefee As cCaseFee In pcase.CaseFees
            Dim validFee As Boolean = False
            ' For a saved plan (ID > 0), only fees already tied to this plan are listed. For an
            ' unsaved plan, a fee must be unattached, assessed, and have a positive total and
            ' outstanding amount. For example, a fee with TotalFee 50 and AmountOutstanding 0 is
            ' skipped.
            If PaymentPlan IsNot Nothing AndAlso PaymentPlan.PaymentPlanID > 0 Then
                'has been saved
                If pcasefee.PaymentPlanID = Me.PaymentPlan.PaymentPlanID Then validFee = True
            Else
                'the converse is to have an amount outstanding
                If pcasefee.PaymentPlanID = 0 AndAlso pcasefee.Assessed AndAlso pcasefee.TotalFee > 0 AndAlso pcasefee.AmountOutstanding > 0 Then validFee = True
            End If
            If validFee = True Then
                row = fgCaseFee.Rows.Add()
            End If
            If row IsNot Nothing Then
                row.UserData = pcasefee
                RefreshCaseFeeRow(row.Index)
            End If
            ' Resetting row on each pass keeps a skipped fee from overwriting the UserData of the
            ' previous fee's row.
            row = Nothing
        Next
    End Sub

    Private Sub ClearfgCases()

        If fgCases.Disposing OrElse fgCases.IsDisposed Then Exit Sub
        ' Loops from the first data row and clears the links to the cases before the rows are cut
        ' back.
        Dim flds As Integer = fgCases.Rows.Fixed
        For I As Integer = flds To fgCases.Rows.Count - 1
            fgCases.Rows(I).UserData = Nothing
        Next
        fgCases.Rows.Count = 1
    End Sub

    Private Sub ClearfgSchedule()
        If fgSchedule.Disposing OrElse fgSchedule.IsDisposed Then Exit Sub

        ' Each schedule held in a data row is disposed as its row is emptied.
        For I As Integer = 1 To fgSchedule.Rows.Count - 1
            If TypeOf fgSchedule.Rows(I).UserData Is cPaymentPlanSchedule Then
                DirectCast(fgSchedule.Rows(I).UserData, cPaymentPlanSchedule).Dispose()
            End If
            fgSchedule.Rows(I).UserData = Nothing
        Next

        fgSchedule.Rows.Count = 1
    End Sub

    Private Sub ClearfgCaseFee()

        If fgCaseFee.Disposing OrElse fgCaseFee.IsDisposed Then Exit Sub

        ' Starts at row 0, so header rows lose their UserData too, and the count is then cut to
        ' the fixed rows.
        For I As Integer = 0 To fgCaseFee.Rows.Count - 1
            fgCaseFee.Rows(I).UserData = Nothing
        Next
        fgCaseFee.Rows.Count = fgCaseFee.Rows.Fixed
    End Sub


    Private Sub RefreshCaseFeeRow(ByVal index As Integer)
        If fgCaseFee.IsDisposed OrElse fgCaseFee.Disposing Then Exit Sub
        Dim pcaseFee As cCaseFee = Nothing
        ' An out-of-range index skips the fill, but the invalidate and repaint below still run.
        If index >= 0 AndAlso index <= fgCaseFee.Rows.Count - 1 Then
            pcaseFee = TryCast(fgCaseFee.Rows(index).UserData, cCaseFee)
            If TypeOf pcaseFee Is cCaseFee Then

                With pcaseFee

                    fgCaseFee.Rows(index).Item(1) = .Fee.FeeCode
                    fgCaseFee.Rows(index).Item(2) = .Fee.FeeShortDescription

                    If Me.PaymentPlan IsNot Nothing Then
                        ' The tick shows whether this fee's ID is in the plan's fee selection for
                        ' the case selected in fgCases, so it reads fgCases.Row at the time of the
                        ' refresh.
                        fgCaseFee.Rows(index).Item(0) = PaymentPlan.FakePaymentPlanCaseFees.GetCaseFees(DirectCast(fgCases.Rows(fgCases.Row).UserData, cCase).CaseID).Contains(pcaseFee.CaseFeeID)
                    Else
                        fgCaseFee.Rows(index).Item(0) = False
                    End If
                    ' Column 3 shows EffectiveAmountOutstanding, not AmountOutstanding.
                    fgCaseFee.Rows(index).Item(3) = .EffectiveAmountOutstanding
                    ' The silver style is set only for fees that need no check payee. It comes
                    ' from CreateStyles, which every constructor calls.
                    If Not .RequiresCheckPayeeSelected Then
                        fgCaseFee.SetCellStyle(index, 5, "DoNotSelectPayee")
                        fgCaseFee.SetCellStyle(index, 4, "DoNotSelectPayee")
                    End If

                    fgCaseFee.Rows(index).Item(4) = .DisplayPayeePartyDisplayName
                    fgCaseFee.Rows(index).Item(5) = .CheckPayeePartyDisplayName
                End With
            End If
        End If

        ' Invalidate marks the whole row, and Update repaints it at once rather than waiting for
        ' the next paint.
        fgCaseFee.Invalidate(index, 0, index, fgCaseFee.Cols.Count - 1)
        fgCaseFee.Update()

    End Sub


    ''' <summary>
    ''' Finds the row by reference equality and refreshes only the first match.
    ''' </summary>
    Private Sub RefreshCaseFeeRow(ByVal pcaseFee As cCaseFee)
        For Each row As Row In fgCaseFee.Rows
            If row.UserData Is pcaseFee Then
                RefreshCaseFeeRow(row.Index)
                Exit For
            End If
        Next
    End Sub

    Private Sub CreateStyles()
        ' The style copies "Normal" and only changes the background, so text formatting matches
        ' the other cells.
        fgCaseFee.Styles.Add("DoNotSelectPayee", "Normal").BackColor = Drawing.Color.Silver
    End Sub

#End Region

    Private Sub LoadCustomPrintOptions()
        ' Fills the "print" popup menu with the forms registered under "ManagePaymentPlan".
        Dim popMenu As PopupMenuTool = CType(utmMain.Tools.Item("print"), PopupMenuTool)
        CourtGlobal.PopulateFormsOnToolbar(utmMain, "ManagePaymentPlan", popMenu, 0)
    End Sub

    ''' <summary>
    ''' The grids are emptied and the cases closed before PaymentPlan is set to Nothing, which saves
    ''' the current plan through the setter. SetupDisplay then resets the controls.
    ''' </summary>
    Private Sub ClearControl()
        ClearfgCaseFee()
        ClearfgSchedule()
        ClearfgCases()
        CloseGlobalCases()
        Me.PaymentPlan = Nothing
        SetupDisplay()
    End Sub

    ''' <summary>
    ''' Keeps the current PaymentPlan, because the property is not assigned here. It clears only the
    ''' fee grid and closes the cases before adding the new one.
    ''' </summary>
    Public Sub StartNewPlan(pCaseID As Integer)
        ClearfgCaseFee()
        CloseGlobalCases()
        SetupDisplay()
        AddCase(pCaseID, False)
    End Sub

End Class
