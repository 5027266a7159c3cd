' Shows the payment plans of one case in the fg grid, the selected plan's details in a
' ucPlanDetails panel, and that plan's cases and their fees in lvCases and fgCaseFee. Moving the
' grid row sets SelectedPaymentPlan, which saves the outgoing plan, reloads the details, case list
' and fee grid, and recomputes which menu items are visible. ChildAdded, ChildRemoved and
' NewChildSaved events from the case rebuild the plan grid through SetupDisplay whenever the child
' is a plan. Clicks on the toolbar and the two drop-down menus all arrive in utmMain_ToolClick,
' which dispatches first by AccessibleName and then by Name. Every case opened with OpenGlobalCase
' is passed back to CloseGlobalCase, either in a Finally block or after a report's autodocket
' event.
Imports FENRIZALib.Conversion

<System.ComponentModel.ToolboxItem(False)>
Public Class ucPaymentPlans : Inherits DradaNo.FENRIZAUserControl


    ''' <summary>
    ''' Declared WithEvents so the ChildAdded, ChildRemoved and NewChildSaved handlers follow
    ''' whichever case is assigned through CaseObject.
    ''' </summary>
    Private WithEvents _case As Court.Business.cCase

    ''' <summary>
    ''' The style is created here, before any fee row can be loaded, because LoadCaseFeeRow and
    ''' LoadPaymentPlanCaseFeeRow assign it by name. PopulateActionButtons runs again in Load, but
    ''' its ContainsKey checks keep menu items from being added twice.
    ''' </summary>
    Public Sub New()


        '' This call is required by the Windows Form Designer.
        InitializeComponent()


        CreateStyles()

        PopulateActionButtons()

    End Sub

    ''' <summary>
    ''' The plan collection is refreshed before the case is assigned, because the CaseObject setter
    ''' calls SetupDisplay at once and that reads PaymentPlans.
    ''' </summary>
    Public Sub New(ByVal pcCase As Court.Business.cCase)
        Me.New()

        pcCase.PaymentPlans.Refresh()

        Me.CaseObject = pcCase

    End Sub

    ''' <summary>
    ''' Event: A payment plan has been deleted from the case.
    ''' </summary>
    ''' <param name="pArrayCaseIDs">List of primary caseIDs in case that were removed from payment plan.  Null if plan is deleted.</param>
    Public Shared Event PaymentPlanDeleted(ByVal pArrayCaseIDs As Integer())
    ''' <summary>
    ''' Created lazily by LoadDetails on the first selection. It is declared WithEvents so that its
    ''' DeletePaymentPlan event reaches HandlePaymentPlanDeleted.
    ''' </summary>
    Private WithEvents _ucDetails As ucPlanDetails

    ''' <summary>
    ''' Declared WithEvents so that PropertyChanged on the selected plan can repaint its row without
    ''' a full grid rebuild.
    ''' </summary>
    Private WithEvents _selectedPaymentPlan As Court.Business.cPaymentPlan = Nothing

    ''' <summary>
    ''' Created in code and only assigned as the editor of the Type column, so the Disposed handler
    ''' disposes it explicitly.
    ''' </summary>
    Private cboPaymentPlanType As New ComboBox
    ''' <summary>
    ''' Members take the values 0 through 7 and are used directly as fg column indices, so
    ''' reordering them moves values into other columns.
    ''' </summary>
    Private Enum fgCol As Integer
        PaymentPlanID
        PartyID
        Status
        TotalAmount
        AmountPaid
        Balance
        Interest
        Type
    End Enum

    ''' <summary>
    ''' Members take the values 0 through 5 and index fgCaseFee columns. The two payee columns get
    ''' an edit button in LoadFgCaseFee and are shown only when GeneratePaymentPlanPayeeChecks is
    ''' set.
    ''' </summary>
    Private Enum fgCaseFeeCol As Integer

        FeeCode
        Description
        AmountOutstanding
        EffectiveDate
        DisplayPayeeParty
        CheckPayeeParty
    End Enum

    ''' <summary>
    ''' Uses fg.Row as the plan's row. This holds because the selection is only set from the current
    ''' row in fg_AfterRowColChange and SetupDisplay. Changes to any other property do not repaint.
    ''' </summary>
    Private Sub _selectedPaymentPlan_PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles _selectedPaymentPlan.PropertyChanged
        Select Case e.PropertyName
            Case "Status", "AmountPaid", "TotalAmount"
                RefreshRow(fg.Row)
        End Select
    End Sub

#Region "Property procedures"
    Private _readOnly As Boolean = False
    ''' <summary>
    ''' Use ReadOnly = True to disable all controls and prevent edits to the existing payment plans.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shadows Property [ReadOnly]() As Boolean
        Get
            Return _readOnly
        End Get
        Set(ByVal value As Boolean)
            ' The value is pushed to the details panel only if the panel already exists.
            ' utmMain_ToolClick checks [ReadOnly] itself before most commands.
            _readOnly = value
            If Not _ucDetails Is Nothing Then
                _ucDetails.ReadOnly = _readOnly
            End If
        End Set
    End Property

    Public Property CaseObject() As Court.Business.cCase
        Get
            Return _case
        End Get
        Set(ByVal value As Court.Business.cCase)
            ' Assigning a case always rebuilds the grid. The selection then moves to the first
            ' plan, or to Nothing when the case has no plans.
            _case = value
            SetupDisplay()
        End Set
    End Property

    Public Property SelectedPaymentPlan() As Court.Business.cPaymentPlan
        Get
            Return _selectedPaymentPlan
        End Get
        Set(ByVal Value As Court.Business.cPaymentPlan)

            ' The outgoing plan is saved even when the same plan is assigned again, so that
            ' pending edits are written on every selection change. Assigning a different plan
            ' reloads the details and the toolbar. SetAddCaseVisibility runs in both cases.
            If Not _selectedPaymentPlan Is Nothing Then _selectedPaymentPlan.Save()
            If _selectedPaymentPlan IsNot Value Then
                _selectedPaymentPlan = Value
                LoadDetails()
                SetToolbarActions()
            End If

            SetAddCaseVisibility()
        End Set
    End Property

    Private ReadOnly Property ucDetails() As ucPlanDetails
        Get
            Return _ucDetails
        End Get
    End Property
#End Region

#Region "Handles events from base object"

    ''' <summary>
    ''' Only plan children trigger a rebuild. Fees, parties or other children added to the case
    ''' leave the grid as it is.
    ''' </summary>
    Private Sub _case_ChildAdded(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.ItemAddedEventArgs) Handles _case.ChildAdded
        If TypeOf e.ItemAdded Is Court.Business.cPaymentPlan Then
            SetupDisplay()
        End If
    End Sub

    Private Sub _case_ChildRemoved(ByVal sender As Object, ByVal e As SharedRemoting.ItemRemovedEventArgs) Handles _case.ChildRemoved
        If TypeOf e.ItemRemoved Is Court.Business.cPaymentPlan Then
            SetupDisplay()
        End If
    End Sub
    ''' <summary>
    ''' After a new plan is first saved, the grid is rebuilt so the row reflects the saved plan's
    ''' PaymentPlanID, which FgContains uses to detect duplicates.
    ''' </summary>
    Private Sub HandlePaymentPlanAdded(ByVal sender As Object, ByVal e As SharedRemoting.ItemAddedEventArgs) Handles _case.NewChildSaved
        If TypeOf e.ItemAdded Is Court.Business.cPaymentPlan Then
            SetupDisplay()
        End If
    End Sub

#End Region

    Private Sub ucPaymentPlans_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

        If Not cboPaymentPlanType Is Nothing Then
            cboPaymentPlanType.Dispose()
            cboPaymentPlanType = Nothing
        End If

    End Sub

    ''' <summary>
    ''' The forms menu, the action items and the plan types are built here rather than in the
    ''' constructor. PopulatePaymentPlanTypes filters by CaseObject, which is only set after
    ''' construction when the parameterised constructor runs.
    ''' </summary>
    Private Sub ucPaymentPlans_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not _case Is Nothing Then
            Dim ctid As Integer = _case.CourtTypeID
        End If

        ' Report items are added under the "PaymentPlans" key. Their clicks go to
        ' utmMain_ToolClick, where items whose AccessibleName is "report" are printed using a
        ' query ID parsed from their Name.
        CourtGlobal.PopulateFormsOnToolbar(utmMain, "PaymentPlans", mnuPrint, AddressOf utmMain_ToolClick,
                                 AddressOf frmMain.HandleToolStripMenuItemDropDownOpened, 0)

        PopulateActionButtons()

        _toolstripHandler = AddressOf utmMain_ToolClick

        PopulatePaymentPlanTypes()

    End Sub

#Region "Display setup"
    ''' <summary>
    ''' Cells given this style get a silver background over the Normal style. It marks payee cells
    ''' that need no selection.
    ''' </summary>
    Private Sub CreateStyles()

        fgCaseFee.Styles.Add("DoNotSelectPayee", "Normal").BackColor = Color.Silver

    End Sub

    Private Sub PopulatePaymentPlanTypes()

        ' The list of types depends on the current case. If CaseObject is still Nothing, Nothing
        ' is passed to GetPaymentPlanTypes.
        Dim ppts = CourtGlobal.Globals.PaymentPlanTypes.GetPaymentPlanTypes(Me.CaseObject)

        Dim ci As Court.Business.cComboItem = Nothing
        Dim CComboItems As New List(Of Court.Business.cComboItem)
        For Each pt In ppts
            ci = New Court.Business.cComboItem(pt.PaymentPlanType, pt.PaymentPlanTypeID)
            CComboItems.Add(ci)
        Next

        ' A blank first entry with value 0 lets the Type cell be cleared. fg_AfterEdit changes the
        ' type only when PaymentPlanTypes contains the selected ID, so value 0 sets no type unless
        ' an ID of 0 exists there.
        CComboItems.Insert(0, New Court.Business.cComboItem("", 0))

        With cboPaymentPlanType
            .DisplayMember = "Display"
            .ValueMember = "Value"
            .DataSource = CComboItems
        End With

        fg.Cols(fgCol.Type).Editor = cboPaymentPlanType
        ' The combo items were copied into CComboItems, so clearing the source list does not empty
        ' the editor.
        ppts.Clear()
        ppts = Nothing

    End Sub



    ''' <summary>
    ''' Clears and reloads the grid, then selects the first data row. Setting Row to -1 first makes
    ''' the later assignment a real row change, so the selection handler runs again. For example,
    ''' with one fixed row and three plans, Rows.Count is 4, Row becomes 1 and the first plan is
    ''' selected. With no plans the selection is cleared directly.
    ''' </summary>
    Private Sub SetupDisplay()
        ClearFG()

        LoadFG()

        fg.Row = -1

        If fg.Rows.Count > fg.Rows.Fixed Then
            fg.Row = fg.Rows.Fixed
        Else
            SelectedPaymentPlan = Nothing
        End If
    End Sub

    ''' <summary>
    ''' UserData references are released before the rows are truncated to the fixed rows. This is
    ''' skipped while the grid is being disposed.
    ''' </summary>
    Private Sub ClearFG()

        If Not fg.IsDisposed AndAlso Not fg.Disposing Then
            For Each r As C1.Win.C1FlexGrid.Row In fg.Rows
                r.UserData = Nothing
            Next

            fg.Rows.Count = fg.Rows.Fixed
        End If

    End Sub

    ''' <summary>
    ''' Adds one row per plan, skipping any plan whose PaymentPlanID already has a row, so two items
    ''' sharing an ID produce a single row. A missing case clears the selection instead of loading
    ''' anything.
    ''' </summary>
    Private Sub LoadFG()

        If fg.IsDisposed OrElse fg.Disposing Then
            Return
        End If

        If Not CaseObject Is Nothing Then
            Dim row As C1.Win.C1FlexGrid.Row = Nothing
            Dim ppt As Court.Business.cPaymentPlan = Nothing
            For i = 0 To CaseObject.PaymentPlans.Count() - 1
                ppt = CaseObject.PaymentPlans.Items(i)
                If Not FgContains(ppt.PaymentPlanID) Then
                    row = fg.Rows.Add
                    row.UserData = ppt
                    RefreshRow(row.Index)
                End If
            Next
        Else
            SelectedPaymentPlan = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Scans every row, fixed rows included. Those never hold a cPaymentPlan, so only data rows can
    ''' match. Each call is linear in the row count.
    ''' </summary>
    Private Function FgContains(ByVal id As Integer) As Boolean
        If fg.IsDisposed Then Return False
        For Each r As C1.Win.C1FlexGrid.Row In fg.Rows
            If TypeOf r.UserData Is Court.Business.cPaymentPlan Then
                If CType(r.UserData, Court.Business.cPaymentPlan).PaymentPlanID = id Then
                    Return True
                End If
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Reloads the plans from the case and rebuilds the grid, which reselects the first row. Then
    ''' it refreshes whichever plan is selected after that and reloads its details and toolbar
    ''' state.
    ''' </summary>
    Public Overrides Sub Refresh()

        MyBase.Refresh()

        If Not CaseObject Is Nothing Then
            CaseObject.PaymentPlans.Refresh()
            SetupDisplay()

            If Not _selectedPaymentPlan Is Nothing Then
                _selectedPaymentPlan.Refresh()
                LoadDetails()
                SetToolbarActions()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Fills one data row from the cPaymentPlan stored in its UserData. Rows without a plan, fixed
    ''' rows and out-of-range indices are left untouched.
    ''' </summary>
    Private Sub RefreshRow(ByVal index As Integer)

        If fg Is Nothing OrElse fg.IsDisposed OrElse fg.Disposing OrElse index < fg.Rows.Fixed OrElse index > fg.Rows.Count - 1 Then
            Return
        End If

        Dim row As C1.Win.C1FlexGrid.Row = fg.Rows(index)
        Dim ppt As Court.Business.cPaymentPlan = TryCast(row.UserData, Court.Business.cPaymentPlan)
        If Not ppt Is Nothing Then
            With ppt

                row.Item(fgCol.PaymentPlanID) = .PaymentPlanID

                ' The party name comes from the case's own parties first. If the plan's party is
                ' not on this case, a separate cParty is loaded and disposed by the Using block. A
                ' PartyID of 0 or less shows blank.
                If .PartyID > 0 Then
                    Dim clkParty As Court.Business.cCaseParty = _
                        CaseObject.CaseParties.GetByPartyID(.PartyID)

                    If Not clkParty Is Nothing Then
                        row.Item(fgCol.PartyID) = clkParty.DisplayName
                        clkParty = Nothing
                    Else
                        Using p As New Court.Business.cParty(CourtGlobal.Database, CourtGlobal.Globals)
                            p.Load(.PartyID)
                            row.Item(fgCol.PartyID) = p.DisplayName
                        End Using
                    End If
                Else
                    row.Item(fgCol.PartyID) = String.Empty
                End If

                ' An unknown status code shows blank rather than failing.
                If CourtGlobal.Globals.PaymentPlanStatuses.GetByStatus(.Status) IsNot Nothing Then
                    row.Item(fgCol.Status) = CType(CourtGlobal.Globals.PaymentPlanStatuses.GetByStatus(.Status), Court.Business.cPaymentPlanStatus).Description
                Else
                    row.Item(fgCol.Status) = String.Empty
                End If
                row.Item(fgCol.TotalAmount) = .TotalAmount
                row.Item(fgCol.AmountPaid) = .AmountPaid
                ' The balance is derived rather than stored. For example, a TotalAmount of 1200
                ' and an AmountPaid of 450 display as 750.
                row.Item(fgCol.Balance) = .TotalAmount - .AmountPaid
                ' The rate is shown as a percentage, so 0.05 displays as 5.
                row.Item(fgCol.Interest) = .InterestRate * 100
                row.Item(fgCol.Type) = .PaymentPlanType
            End With
        End If
    End Sub


    ''' <summary>
    ''' Points the details panel at the selected plan, creating it on first use, and lists the
    ''' plan's cases. A plan with saved case-fee records only lists its cases. Otherwise its
    ''' temporary FakePaymentPlanCaseFees are rebuilt from every case. The fee grid then shows the
    ''' first listed case.
    ''' </summary>
    Private Sub LoadDetails()

        If _ucDetails Is Nothing Then
            _ucDetails = New ucPlanDetails(SelectedPaymentPlan)
            _ucDetails.Dock = DockStyle.Fill
            Me.scPaymentPlanMain.Panel2.Controls.Add(_ucDetails)
        Else
            _ucDetails.PaymentPlan = SelectedPaymentPlan
        End If


        lvCases.Items.Clear()
        lvCases.SuspendLayout()

        ' Cleared before any branch runs, so a Nothing selection or a plan without cases leaves no
        ' stale fee rows from the previous plan.
        ClearfgCaseFee()

        If Not SelectedPaymentPlan Is Nothing Then

            If Not SelectedPaymentPlan.PaymentPlanCaseFees Is Nothing AndAlso SelectedPaymentPlan.PaymentPlanCaseFees.Count > 0 Then

                For Each pc As Court.Business.cPaymentPlanCase In SelectedPaymentPlan.PaymentPlanCases
                    Dim iip As ListViewItem = lvCases.Items.Add(Court.Business.cCase.CaseNumberFromCaseID(pc.CaseID))
                    iip.Tag = pc.CaseID
                Next pc

            Else

                SelectedPaymentPlan.FakePaymentPlanCaseFees.CaseFees.Clear() 'Dont remember payee selection.

                For Each pc As Court.Business.cPaymentPlanCase In SelectedPaymentPlan.PaymentPlanCases
                    Dim iip As ListViewItem = lvCases.Items.Add(Court.Business.cCase.CaseNumberFromCaseID(pc.CaseID))
                    iip.Tag = pc.CaseID

                    Dim c As Court.Business.cCase = Nothing
                    Try
                        ' Each case is opened only to feed AddCase. The Finally block passes it
                        ' back to CloseGlobalCase even when opening or adding fails.
                        c = CourtGlobal.Globals.OpenGlobalCase(pc.CaseID)
                        SelectedPaymentPlan.FakePaymentPlanCaseFees.AddCase(c, SelectedPaymentPlan.PaymentPlanID)

                    Catch ex As Exception
                        'Not end of the world. Won't allow payee selection.
                    Finally
                        CourtGlobal.Globals.CloseGlobalCase(c)
                    End Try
                Next pc
            End If


        End If

        lvCases.ResumeLayout()

        ' Tag holds the CaseID set above. When nothing is listed, including when no plan is
        ' selected, the details panel is cleared even if a plan is selected.
        If lvCases.Items.Count > 0 Then
            LoadFgCaseFee(CIntFromObj(lvCases.Items(0).Tag))
        Else
            _ucDetails.PaymentPlan = Nothing
        End If


    End Sub

    ''' <summary>
    ''' The request comes from the details panel. Only the rights check runs here; the menu path in
    ''' utmMain_ToolClick also asks for confirmation first.
    ''' </summary>
    Private Sub HandlePaymentPlanDeleted(ByVal sender As Object, ByVal e As System.EventArgs) Handles _ucDetails.DeletePaymentPlan

        If Not CheckRights(SelectedPaymentPlan.ToBaseItem, "Delete Payment Plan", "DeletePaymentPlan") Then Return

        DeletePaymentPlan()

    End Sub

    ''' <summary>
    ''' After deleting, the case's fees and plans are refreshed because fee assignments and the plan
    ''' list change. SetupDisplay then moves the selection to the first remaining plan or to
    ''' Nothing.
    ''' </summary>
    Private Sub DeletePaymentPlan()

        Dim ppt = SelectedPaymentPlan
        ppt.Delete(True)
        ppt.Dispose()

        If Not CaseObject Is Nothing Then
            CaseObject.CaseFees.Refresh()
            CaseObject.PaymentPlans.Refresh()
        End If

        SetupDisplay()

    End Sub

    ''' <summary>
    ''' Loads the fee grid for the case under the cursor. Clicks on empty space in the list do
    ''' nothing.
    ''' </summary>
    Private Sub lvCases_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvCases.MouseClick
        Dim item As ListViewItem = lvCases.GetItemAt(e.X, e.Y)
        If Not item Is Nothing Then LoadFgCaseFee(CIntFromObj(item.Tag))
    End Sub

    ''' <summary>
    ''' Clears UserData on every row, fixed ones included, before the grid is cut back to its fixed
    ''' rows.
    ''' </summary>
    Private Sub ClearfgCaseFee()

        If fgCaseFee.Disposing OrElse fgCaseFee.IsDisposed Then Return

        For i As Integer = 0 To fgCaseFee.Rows.Count - 1
            fgCaseFee.Rows(i).UserData = Nothing
        Next i

        fgCaseFee.Rows.Count = fgCaseFee.Rows.Fixed
    End Sub


    ''' <summary>
    ''' Fills a fee row from the cCaseFee in its UserData, used while the plan has no saved case-fee
    ''' records. The amount is formatted with N2, so 1234.5 becomes "1,234.50" in a culture using
    ''' those separators. Payee cells of fees that do not require a payee get the silver style.
    ''' </summary>
    Private Sub LoadCaseFeeRow(ByVal rowIndex As Integer)

        If rowIndex < 0 OrElse rowIndex > fgCaseFee.Rows.Count - 1 Then Return
        Dim displayCaseFeeRow As C1.Win.C1FlexGrid.Row = fgCaseFee.Rows(rowIndex)

        If displayCaseFeeRow Is Nothing Then Return
        Dim cf As Court.Business.cCaseFee = TryCast(fgCaseFee.Rows(rowIndex).UserData, Court.Business.cCaseFee)

        If cf Is Nothing Then Return

        With displayCaseFeeRow
            .Item(fgCaseFeeCol.FeeCode) = cf.FeeCode         'fee type
            .Item(fgCaseFeeCol.Description) = cf.SummaryText
            .Item(fgCaseFeeCol.AmountOutstanding) = cf.AmountOutstanding.ToString("N2") 'amount outstanding
            .Item(fgCaseFeeCol.EffectiveDate) = cf.EffectiveDate 'due date
            If Not cf.RequiresCheckPayeeSelected Then
                fgCaseFee.SetCellStyle(displayCaseFeeRow.Index, fgCaseFeeCol.DisplayPayeeParty, "DoNotSelectPayee")
                fgCaseFee.SetCellStyle(displayCaseFeeRow.Index, fgCaseFeeCol.CheckPayeeParty, "DoNotSelectPayee")

            End If
            .Item(fgCaseFeeCol.DisplayPayeeParty) = cf.DisplayPayeePartyDisplayName
            .Item(fgCaseFeeCol.CheckPayeeParty) = cf.CheckPayeePartyDisplayName

        End With
    End Sub

    ''' <summary>
    ''' Same as LoadCaseFeeRow, except the outstanding amount is read from the plan's own
    ''' cPaymentPlanCaseFee record instead of from the case fee.
    ''' </summary>
    Private Sub LoadPaymentPlanCaseFeeRow(ByVal rowIndex As Integer, ByVal ppcf As Court.Business.cPaymentPlanCaseFee)

        If rowIndex < 0 OrElse rowIndex > fgCaseFee.Rows.Count - 1 Then Return
        Dim displayCaseFeeRow As C1.Win.C1FlexGrid.Row = fgCaseFee.Rows(rowIndex)

        If displayCaseFeeRow Is Nothing Then Return
        Dim cf As Court.Business.cCaseFee = TryCast(fgCaseFee.Rows(rowIndex).UserData, Court.Business.cCaseFee)

        If cf Is Nothing Then Return

        With displayCaseFeeRow
            .Item(fgCaseFeeCol.FeeCode) = cf.FeeCode         'fee type
            .Item(fgCaseFeeCol.Description) = cf.SummaryText
            .Item(fgCaseFeeCol.AmountOutstanding) = ppcf.AmountOutstanding.ToString("N2") 'amount outstanding
            .Item(fgCaseFeeCol.EffectiveDate) = cf.EffectiveDate 'due date
            If Not cf.RequiresCheckPayeeSelected Then
                fgCaseFee.SetCellStyle(displayCaseFeeRow.Index, fgCaseFeeCol.DisplayPayeeParty, "DoNotSelectPayee")
                fgCaseFee.SetCellStyle(displayCaseFeeRow.Index, fgCaseFeeCol.CheckPayeeParty, "DoNotSelectPayee")

            End If
            .Item(fgCaseFeeCol.DisplayPayeeParty) = cf.DisplayPayeePartyDisplayName
            .Item(fgCaseFeeCol.CheckPayeeParty) = cf.CheckPayeePartyDisplayName

        End With

    End Sub


    Private Sub RefreshCaseFeeRow(ByVal index As Integer)


        If fgCaseFee.IsDisposed OrElse fgCaseFee.Disposing OrElse index < 0 OrElse index > fgCaseFee.Rows.Count - 1 Then Return

        ' Uses the same test as LoadFgCaseFee, so a row is repainted by the loader that first
        ' filled it. The plan record is matched to the row's fee by CaseFeeID, and a row without a
        ' match is left as it was.
        If Not SelectedPaymentPlan.PaymentPlanCaseFees Is Nothing AndAlso SelectedPaymentPlan.PaymentPlanCaseFees.Count > 0 Then

            Dim r As C1.Win.C1FlexGrid.Row = fgCaseFee.Rows(index)
            If r IsNot Nothing AndAlso r.UserData IsNot Nothing Then
                Dim cf As Court.Business.cCaseFee = TryCast(r.UserData, Court.Business.cCaseFee)
                If cf IsNot Nothing Then

                    Dim ppcf = SelectedPaymentPlan.PaymentPlanCaseFees.FirstOrDefault(Function(x) x.CaseFeeID = cf.CaseFeeID)
                    If ppcf IsNot Nothing Then

                        LoadPaymentPlanCaseFeeRow(index, ppcf)
                    End If
                End If
            End If

        Else
            LoadCaseFeeRow(index)
        End If

        ' The whole row is invalidated and painted at once, so the payee chosen in the dialog
        ' appears before the handler returns.
        fgCaseFee.Invalidate(index, 0, index, fgCaseFee.Cols.Count - 1)

        fgCaseFee.Update()

    End Sub


    ''' <summary>
    ''' Expects a selected plan, since it reads SelectedPaymentPlan without a check; LoadDetails and
    ''' lvCases clicks only call it while the case list has items. It opens the case to get its
    ''' number and fees and always closes it in Finally. Errors are rethrown to the caller.
    ''' </summary>
    Private Sub LoadFgCaseFee(ByVal pCaseID As Integer)

        If fgCaseFee.IsDisposed OrElse fgCaseFee.Disposing Then Return

        ClearfgCaseFee()

        ' ComboList "..." gives these cells an edit button. Its clicks arrive in
        ' fgCaseFee_CellButtonClick, while fgCaseFee_BeforeEdit limits typing into them.
        fgCaseFee.Cols(fgCaseFeeCol.DisplayPayeeParty).ComboList = "..."
        fgCaseFee.Cols(fgCaseFeeCol.DisplayPayeeParty).AllowEditing = True

        fgCaseFee.Cols(fgCaseFeeCol.CheckPayeeParty).ComboList = "..."
        fgCaseFee.Cols(fgCaseFeeCol.CheckPayeeParty).AllowEditing = True

        fgCaseFee.CellButtonImage = My.Resources.Menu_Edit_16
        fgCaseFee.Cols(fgCaseFeeCol.DisplayPayeeParty).Visible = CourtGlobal.Globals.Settings.GeneratePaymentPlanPayeeChecks
        fgCaseFee.Cols(fgCaseFeeCol.CheckPayeeParty).Visible = CourtGlobal.Globals.Settings.GeneratePaymentPlanPayeeChecks

        Dim c As Court.Business.cCase = Nothing
        Try
            c = CourtGlobal.Globals.OpenGlobalCase(pCaseID)

            ugbCaseFees.Text = String.Format("Case fees for case # {0}", c.CaseNumber)

            Dim r As C1.Win.C1FlexGrid.Row = Nothing

            If Not SelectedPaymentPlan.PaymentPlanCaseFees Is Nothing AndAlso SelectedPaymentPlan.PaymentPlanCaseFees.Count > 0 Then
                ' Only fees belonging to this case get rows. For example, if the plan holds
                ' records for fees 11, 12 and 40 and this case holds only 11 and 12, two rows are
                ' added.
                For Each ppcf As Court.Business.cPaymentPlanCaseFee In SelectedPaymentPlan.PaymentPlanCaseFees

                    If c.CaseFees.Contains(ppcf.CaseFeeID) Then
                        Dim ccf As Court.Business.cCaseFee = c.CaseFees.GetByCaseFeeID(ppcf.CaseFeeID)
                        If Not ccf Is Nothing Then
                            r = fgCaseFee.Rows.Add
                            r.UserData = ccf

                            LoadPaymentPlanCaseFeeRow(r.Index, ppcf)
                            ccf = Nothing
                        End If
                    End If

                    r = Nothing
                Next

            Else
                ' Without saved records, the fee IDs come from the temporary list that LoadDetails
                ' or AddRemoveFees built for this case.
                For Each fakeId As Integer In SelectedPaymentPlan.FakePaymentPlanCaseFees.GetCaseFees(pCaseID)
                    If c.CaseFees.Contains(fakeId) Then
                        Dim ccf As Court.Business.cCaseFee = c.CaseFees.GetByCaseFeeID(fakeId)
                        r = fgCaseFee.Rows.Add
                        r.UserData = ccf

                        LoadCaseFeeRow(r.Index)
                        ccf = Nothing
                    End If

                    r = Nothing
                Next

            End If

        Catch ex As Exception
            Throw
        Finally
            If Not c Is Nothing Then CourtGlobal.Globals.CloseGlobalCase(c)

        End Try


    End Sub

#End Region

#Region "Load components of the payment plan"
    ''' <summary>
    ''' Adds one menu item per action and then one per undo action, so every undo item follows every
    ''' forward item. Names are unique keys, and actions with an empty UndoAction get no undo item.
    ''' AccessibleName "ACTION" lets SetToolbarActions and utmMain_ToolClick recognise these items.
    ''' </summary>
    Private Sub PopulateActionButtons()

        Dim tmi As ToolStripMenuItem = Nothing
        With mnuOptions
            For Each ppa As Court.Business.cPaymentPlanAction In CourtGlobal.Globals.PaymentPlanActions.GetPaymentPlanActionsForUser(Nothing)

                If Not .DropDownItems.ContainsKey(ppa.Action) Then
                    tmi = New ToolStripMenuItem
                    tmi.Name = ppa.Action
                    tmi.AccessibleName = "ACTION"
                    tmi.Text = ppa.Description
                    tmi.ForeColor = System.Drawing.Color.FromArgb(21, 66, 139)
                    .DropDownItems.Add(tmi)
                End If

            Next

            'Add any undo actions
            For Each ppa As Court.Business.cPaymentPlanAction In CourtGlobal.Globals.PaymentPlanActions.GetPaymentPlanActionsForUser(Nothing)

                If Not .DropDownItems.ContainsKey(ppa.UndoAction) AndAlso ppa.UndoAction.Length > 0 Then
                    tmi = New ToolStripMenuItem
                    tmi.Name = ppa.UndoAction
                    tmi.AccessibleName = "ACTION"
                    tmi.Text = ppa.UndoDescription
                    tmi.ForeColor = System.Drawing.Color.FromArgb(21, 66, 139)
                    .DropDownItems.Add(tmi)
                End If

            Next
        End With

        tmi = Nothing

    End Sub

    ''' <summary>
    ''' The plan's type is matched by trimmed, lower-cased name, so " Standard " matches "standard".
    ''' The Add Case item is inserted just after the add/remove fees item when allowed and removed
    ''' otherwise. If that item's key is absent, IndexOfKey gives -1 and the insert goes to position
    ''' 0.
    ''' </summary>
    Private Sub SetAddCaseVisibility()
        Dim b As Boolean = False
        If SelectedPaymentPlan IsNot Nothing Then
            Dim pt As Court.Business.cPaymentPlanType = CourtGlobal.Globals.PaymentPlanTypes.Where(Function(x) x.PaymentPlanType.Trim.ToLower = SelectedPaymentPlan.PaymentPlanType.Trim.ToLower).FirstOrDefault
            If pt IsNot Nothing Then
                b = pt.AllowAddCase
            End If
        End If

        If b = False Then
            If mnuOptions.DropDownItems.ContainsKey(btnAddCase.Name) Then
                mnuOptions.DropDownItems.RemoveByKey(btnAddCase.Name)
            End If
        Else
            If Not mnuOptions.DropDownItems.ContainsKey(btnAddCase.Name) Then
                Dim idx As Integer = mnuOptions.DropDownItems.IndexOfKey(btnAddRemoveFees.Name)
                mnuOptions.DropDownItems.Insert(idx + 1, btnAddCase)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets menu visibility in three states. With no plan, the ACTION and COLLECTIONS items are
    ''' hidden. With a plan but no current status, only the ACTION items are hidden. Otherwise an
    ''' action shows only if the current status lists it. Names containing "UNDO" also need a prior
    ''' count above 0, and other actions need CanPerformAction. Items that are not actions are
    ''' shown.
    ''' </summary>
    Private Sub SetToolbarActions()

        If SelectedPaymentPlan Is Nothing Then
            For Each ppa As ToolStripMenuItem In mnuOptions.DropDownItems
                If CStrFromObj(ppa.AccessibleName) = "ACTION" Then
                    ppa.Visible = False
                ElseIf CStrFromObj(ppa.AccessibleName) = "COLLECTIONS" Then
                    ppa.Visible = False
                End If
            Next
        Else

            If SelectedPaymentPlan.CurrentStatus Is Nothing Then
                For Each ppa As ToolStripMenuItem In mnuOptions.DropDownItems
                    If CStrFromObj(ppa.AccessibleName) = "ACTION" Then
                        ppa.Visible = False
                    End If
                Next
            Else

                Dim pa As Court.Business.cPaymentPlanAction = Nothing
                For Each ppa As ToolStripMenuItem In mnuOptions.DropDownItems
                    If CStrFromObj(ppa.AccessibleName) = "ACTION" Then
                        pa = CourtGlobal.Globals.PaymentPlanActions.GetByAction(ppa.Name)
                        If Not CType(SelectedPaymentPlan.CurrentStatus, Court.Business.cPaymentPlanStatus).PaymentPlanStatusActions.GetByAction(ppa.Name) Is Nothing Then
                            If ppa.Name.Contains("UNDO") Then
                                ppa.Visible = SelectedPaymentPlan.ActionCount(pa, True) > 0 AndAlso Not CType(SelectedPaymentPlan.CurrentStatus, Court.Business.cPaymentPlanStatus).PaymentPlanStatusActions.GetByAction(ppa.Name) Is Nothing
                            Else
                                ppa.Visible = SelectedPaymentPlan.CanPerformAction(pa)
                            End If

                        Else
                            ppa.Visible = False
                        End If
                        pa = Nothing
                    Else
                        ppa.Visible = True
                    End If
                Next
            End If

            If Database.CurrentUser.Rights.CanAccess("PaymentPlan_SendToCollections") Then
                ' Comparing a Date with Nothing compares it with the default Date value, so any
                ' collection date that has been set counts as already sent.
                If SelectedPaymentPlan.SentToCollectionsDate <> Nothing Then
                    btnSendToCollections.Visible = False
                    btnUndoSendToCollections.Visible = True
                Else
                    btnSendToCollections.Visible = True
                    btnUndoSendToCollections.Visible = False

                End If
            Else
                btnSendToCollections.Visible = False
                btnUndoSendToCollections.Visible = False
            End If
        End If

        'Has to be Change Responsible Party right
        btnChangeResponsibleParty.Visible = Database.CurrentUser.Rights.OnlyCanAccess("ChangeResponsibleParty")
        ' These two items depend only on the user's rights and are set even when no plan is
        ' selected.
        btnAddRemoveFees.Visible = Database.CurrentUser.Rights.OnlyCanAccess("AddRemoveCaseFees")
    End Sub

#End Region

    ''' <summary>
    ''' Returns True while fg is missing or disposing, so callers stop before touching its rows.
    ''' </summary>
    Private Function Bugoff() As Boolean

        If fg Is Nothing OrElse fg.IsDisposed OrElse fg.Disposing Then Return True

        Return False

    End Function
    ''' <summary>
    ''' Treats fixed rows as out of range. With one fixed row and four rows in all, only indices 1
    ''' to 3 are valid.
    ''' </summary>
    Private Function IndexOutOfRange(ByVal index As Integer) As Boolean

        If Bugoff() Then Return True

        With fg

            If index < .Rows.Fixed OrElse index >= .Rows.Count Then Return True

            Return False
        End With

    End Function

    ''' <summary>
    ''' Only edits to the Type column change the plan. The selected combo value is mapped through
    ''' PaymentPlanTypes to the type's name before saving. The row is read from fg.Row, not e.Row.
    ''' </summary>
    Private Sub fg_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.AfterEdit
        If IndexOutOfRange(e.Row) Then Return
        Dim ppt As Court.Business.cPaymentPlan = TryCast(fg.Rows(fg.Row).UserData, Court.Business.cPaymentPlan)
        If ppt IsNot Nothing Then
            Select Case e.Col
                Case fgCol.Type

                    If CourtGlobal.Globals.PaymentPlanTypes.Contains(CIntFromObj(cboPaymentPlanType.SelectedValue)) Then
                        ppt.PaymentPlanType = CourtGlobal.Globals.PaymentPlanTypes.Item(CIntFromObj(cboPaymentPlanType.SelectedValue)).PaymentPlanType
                        ppt.Save()
                    End If
                    ppt.Save()
            End Select
        End If

        ppt = Nothing

    End Sub

    ''' <summary>
    ''' The Type column is the only editable column in fg. Edits on every other data cell are
    ''' cancelled.
    ''' </summary>
    Private Sub fg_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.BeforeEdit

        If IndexOutOfRange(e.Row) Then Return

        Select Case e.Col
            Case fgCol.Type
            Case Else
                e.Cancel = True
        End Select

    End Sub

    Private Sub fg_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) _
    Handles fg.AfterRowColChange

        ' Any move to a fixed row or outside the grid clears the selection. A move to a data row
        ' selects its plan, and the setter saves the previously selected plan.
        If fg.IsDisposed OrElse fg.Disposing Then Return

        If fg.Row < fg.Rows.Fixed OrElse fg.Row > fg.Rows.Count - 1 Then
            SelectedPaymentPlan = Nothing
            Return
        End If

        'Save all changes to the existing payment plan
        SelectedPaymentPlan = TryCast(fg.Rows(fg.Row).UserData, Court.Business.cPaymentPlan)

    End Sub

    ''' <summary>
    ''' The DisplayPayeeParty column accepts editing only for fees that require a payee selection.
    ''' The CheckPayeeParty column always refuses typed edits.
    ''' </summary>
    Private Sub fgCaseFee_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCaseFee.BeforeEdit

        If fgCaseFee Is Nothing OrElse fgCaseFee.IsDisposed OrElse fgCaseFee.Disposing OrElse e.Row < fgCaseFee.Rows.Fixed OrElse e.Row >= fgCaseFee.Rows.Count Then Return

        Select Case e.Col
            Case fgCaseFeeCol.DisplayPayeeParty
                Dim cf As Court.Business.cCaseFee = TryCast(fgCaseFee.Rows(e.Row).UserData, Court.Business.cCaseFee)
                If cf Is Nothing OrElse cf.RequiresCheckPayeeSelected Then Return
                e.Cancel = True

            Case fgCaseFeeCol.CheckPayeeParty
                e.Cancel = True
        End Select

    End Sub

    ''' <summary>
    ''' Fixed rows hold no cCaseFee, so the cast yields Nothing and nothing opens. When the dialog
    ''' returns OK, the fee is saved and only its row is repainted.
    ''' </summary>
    Private Sub fgCaseFee_CellButtonClick(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCaseFee.CellButtonClick

        If fgCaseFee.IsDisposed OrElse fgCaseFee.Disposing OrElse e.Row < 0 Then Return

        Dim CaseFee As Court.Business.cCaseFee = Nothing
        CaseFee = TryCast(fgCaseFee.Rows(e.Row).UserData, Court.Business.cCaseFee)
        If CaseFee Is Nothing Then Exit Sub

        Using frm As New frmSelectCaseFeePayee(SelectedPaymentPlan, CaseFee)
            If frm.ShowDialog() = DialogResult.OK Then
                CaseFee.Save()
                RefreshCaseFeeRow(e.Row)
            End If
        End Using


    End Sub

    ''' <summary>
    ''' Dispatches in two stages: first by lower-cased AccessibleName for report and action items,
    ''' then by item Name for the fixed commands. In ReadOnly mode every branch returns early except
    ''' coupon printing. Every exception is caught and shown to the user.
    ''' </summary>
    Private Sub utmMain_ToolClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles utmMain.ItemClicked, mnuOptions.DropDownItemClicked, mnuPrint.DropDownItemClicked
        Try

            Select Case CStrFromObj(e.ClickedItem.AccessibleName).ToLower
                Case "report"

                    If [ReadOnly] Then Return

                    ' Report item names are split on underscores and the third part is the query
                    ' ID, so "A_B_42" prints query 42. A name with fewer than three parts throws,
                    ' and the handler's Catch shows the error.
                    Dim tokens() As String = e.ClickedItem.Name.Split(New Char() {"_"c})
                    Printing.ClearPrintVariables()
                    PrintReport(CInt(tokens(2)))

                Case "action"
                    If [ReadOnly] Then Return

                    Dim ppaction As Court.Business.cPaymentPlanAction = CourtGlobal.Globals.PaymentPlanActions.GetByAction(e.ClickedItem.Name)
                    If ppaction IsNot Nothing Then
                        DoAction(ppaction, e.ClickedItem.Name)
                        ' After the action, the details and menu items are reloaded so they
                        ' reflect the plan's new status.
                        LoadDetails()
                        SetToolbarActions()
                    End If
            End Select

            Select Case e.ClickedItem.Name

                Case "deleteplan"
                    If [ReadOnly] Then Return

                    If Not SelectedPaymentPlan Is Nothing Then
                        If MessageBox.Show("Are you sure you wish to delete this payment plan?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

                            If CheckRights(SelectedPaymentPlan.ToBaseItem, "Delete Payment Plan", "DeletePaymentPlan") Then DeletePaymentPlan()

                        End If
                    Else
                        MessageBox.Show("Please select a plan!", "No Plan Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If


                Case "printagreement"
                    If [ReadOnly] Then Return

                    PrintPaymentPlanAgreement()

                Case "printcoupons"

                    PrintCoupons()

                Case "SendToCollections", btnSendToCollections.Name
                    If [ReadOnly] Then Return

                    SendToCollections()

                Case "UndoSendToCollections", btnUndoSendToCollections.Name
                    If [ReadOnly] Then Return

                    UndoSendToCollections()

                Case "ChangeResponsibleParty", btnChangeResponsibleParty.Name
                    If [ReadOnly] Then Return

                    ChangeResponsibleParty()

                Case "AddRemoveFees", btnAddRemoveFees.Name
                    If [ReadOnly] Then Return

                    AddRemoveFees()
                Case "AddCase", btnAddCase.Name
                    If [ReadOnly] Then Return

                    OpenSearchCaseForm(True)
            End Select

        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Collects every assessed fee with a positive total and a positive outstanding amount from
    ''' each case on the plan. A fee with a total of 100 and 0 outstanding is left out. Fees already
    ''' on this plan are recorded in FakePaymentPlanCaseFees, and the list goes to the selection
    ''' dialog.
    ''' </summary>
    Private Sub AddRemoveFees()

        If SelectedPaymentPlan Is Nothing Then
            MessageBox.Show("Please select a payment plan!", "Cannot Perform Action", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        Dim allSelectedFees As New Court.Business.cCaseFees(CourtGlobal.Database, CourtGlobal.Globals)

        Dim listGlobalCases As New List(Of Court.Business.cCase)
        Dim c As Court.Business.cCase = Nothing
        Dim ii As Integer
        Dim caseFeeCollection As SharedRemoting.IPTGBaseClassCollection = Nothing

        Try

            For Each ppc As Court.Business.cPaymentPlanCase In SelectedPaymentPlan.PaymentPlanCases
                If ppc.CaseID <= 0 Then Continue For
                c = CourtGlobal.Globals.OpenGlobalCase(ppc.CaseID)
                If c Is Nothing Then Continue For
                listGlobalCases.Add(c)

                For Each cf As Court.Business.cCaseFee In c.CaseFees
                    If Not cf.Assessed OrElse cf.TotalFee <= 0 OrElse cf.AmountOutstanding <= 0 Then Continue For
                    ' The fee's ParentCollection is read before the add and restored after it, so
                    ' the fee still belongs to its case's collection.
                    caseFeeCollection = cf.ParentCollection
                    allSelectedFees.Add(cf)
                    cf.ParentCollection = caseFeeCollection
                    If cf.PaymentPlanID <> SelectedPaymentPlan.PaymentPlanID Then Continue For
                    SelectedPaymentPlan.FakePaymentPlanCaseFees.AddCaseFee(cf.CaseID, cf.CaseFeeID)
                Next cf

            Next ppc


            Using frm As New frmSelectCaseFee
                frm.PaymentPlanID = SelectedPaymentPlan.PaymentPlanID
                frm.CaseFees = allSelectedFees

                If frm.ShowDialog = DialogResult.OK Then
                    allSelectedFees = frm.CaseFees
                    Dim Fee As Court.Business.cCaseFee = Nothing

                    ' Runs backwards so that RemoveAt does not shift indices not yet visited. With
                    ' five fees, removing index 3 leaves indices 0 to 2 unchanged.
                    For i As Integer = allSelectedFees.Count - 1 To 0 Step -1
                        Fee = allSelectedFees.Items(i)
                        If Not frm.SelectedCaseFeeIDs.Contains(Fee.CaseFeeID) Then
                            allSelectedFees.RemoveAt(i)
                        End If
                    Next
                    SelectedPaymentPlan.EditCaseFees(allSelectedFees, frm.Adding)

                    ' Setting Row to -1 and back clears and then reselects the plan, so its
                    ' details and fees reload after the edit.
                    ii = fg.Row
                    fg.Row = -1
                    fg.Row = ii

                End If
            End Using
        Catch ex As Exception
            ShowError(ex)
        Finally
            ' Every case opened in the loop is closed here, whether the dialog succeeded, was
            ' cancelled or threw.
            For Each cEachCase In listGlobalCases
                CourtGlobal.Globals.CloseGlobalCase(cEachCase)
            Next
        End Try
    End Sub

    ''' <summary>
    ''' An item counts as an undo when its key equals the action's UndoAction. The action date
    ''' defaults to the database's current time and may be replaced through a date dialog;
    ''' cancelling that dialog abandons the action. Extension days are asked for only for forward
    ''' actions that extend the plan.
    ''' </summary>
    Private Sub DoAction(ByVal ppaction As Court.Business.cPaymentPlanAction, ByVal toolkey As String)

        Dim actionDate As Date = CourtGlobal.Database.GetCurrentDateTime()
        Dim undo As Boolean = ppaction.UndoAction = toolkey

        'use prompter form to get agreement date
        If ppaction.PromptForDate Then
            Dim sPrompt As String = IIf(undo, ppaction.UndoDescription, ppaction.Description).ToString
            Using frm As New frmGetDate(sPrompt, actionDate)
                frm.MaxDate = New Date(2999, 12, 31)
                If frm.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
                actionDate = frm.dtpDate.Value
            End Using
        End If

        ' and get the date extension if necessary 
        Dim sStatusReason As String = String.Empty
        Dim wDaysToExtend As Integer = 0
        Dim cancelled As Boolean = False
        Dim validInteger As Boolean = False
        If ppaction.ExtendPlan AndAlso Not undo Then

            ' Any text that parses as an integer ends the loop and is used as entered. Choosing
            ' Cancel on the warning ends the loop with cancelled set, and the action is not
            ' performed.
            Do While cancelled = False And validInteger = False
                Dim sDaysExtend As String = InputBox("Please enter the number of days to extend (0 to cancel).",
                                                                         "Days To Extend", "30")
                If Integer.TryParse(sDaysExtend, wDaysToExtend) Then
                    validInteger = True
                Else
                    'Invalid integer entered

                    If MessageBox.Show("Please input a valid integer", "Invalid Input", MessageBoxButtons.OKCancel,
                                       MessageBoxIcon.Warning) = DialogResult.Cancel Then
                        cancelled = True
                        wDaysToExtend = 0
                    End If
                End If
            Loop

        End If

        If Not cancelled Then
            ' A negative entry is clamped, so -5 days becomes 0.
            If wDaysToExtend < 0 Then wDaysToExtend = 0

            'From here array is collected and passed to the form to be updated
            Dim casesForMovement = SelectedPaymentPlan.PaymentPlanCases
            ' The case IDs are captured before PerformAction, so the deletion event carries the
            ' cases as they were before the action ran.
            Dim topLevelCaseIds() As Integer =
                casesForMovement.Select(Function(x) x.CaseID).ToArray
            SelectedPaymentPlan.PerformAction(ppaction, undo, actionDate, wDaysToExtend)
            ' PaymentPlanDeleted is raised whenever the action's own Action is "DELETE", including
            ' when the undo key was clicked.
            If ppaction.Action = "DELETE" Then
                RaiseEvent PaymentPlanDeleted(topLevelCaseIds)

            End If

        End If

    End Sub

    Private Sub SendToCollections()
        If SelectedPaymentPlan Is Nothing Then
            MessageBox.Show("Please select a payment plan.", "No Payment Plan Selected", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Return
        End If

        ' Whether a collection agency is auto-assigned comes from the case's court type, or False
        ' when no case is loaded. The menu items and the details panel label are then refreshed.
        SelectedPaymentPlan.SendToCollections(CourtGlobal.Database.GetCurrentDateTime, If(CaseObject IsNot Nothing, CaseObject.CourtType.AutoAssignCollectionAgency, False))
        SetToolbarActions()
        If _ucDetails IsNot Nothing Then
            _ucDetails.SetSentToCollectionsLabel()
        End If

    End Sub

    Private Sub UndoSendToCollections()

        If SelectedPaymentPlan Is Nothing Then
            MessageBox.Show("Please select a payment plan.", "No Payment Plan Selected", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Return
        End If

        ' Only the menu items are refreshed afterwards.
        SelectedPaymentPlan.UndoSendToCollections()
        SetToolbarActions()


    End Sub

    ''' <summary>
    ''' Loads the query by ID; a QueryID of 0 or less after Load means it was not found. When the
    ''' query has a docket code, every plan case after the first is opened and given a new docket,
    ''' queued for AutoDocketAdditionalCases. The first case is the report's own destination.
    ''' </summary>
    Private Sub PrintReport(ByVal queryId As Integer)


        If queryId <= 0 Then Return
        If SelectedPaymentPlan Is Nothing Then Return

        Dim query As Court.Business.cQuery = Nothing

        Try
            query = New Court.Business.cQuery(CourtGlobal.Database, CourtGlobal.Globals)
            query.Load(queryId)

            If query.QueryID <= 0 Then
                'No query specified in the main query table
                Dim msg As New System.Text.StringBuilder
                msg.AppendLine("Could not locate the query with queryId = " & queryId.ToString & ".")
                MessageBox.Show(msg.ToString, "Could Not Process", MessageBoxButtons.OK,
                MessageBoxIcon.Information)
                Return
            End If

            Dim r As IReport = Nothing
            Dim isFirst As Boolean = True
            Dim ccd As Court.Business.cCaseDocket = Nothing
            Dim c As Court.Business.cCase = Nothing
            If query.DocketCodeID > 0 Then
                For Each ppc As Court.Business.cPaymentPlanCase In SelectedPaymentPlan.PaymentPlanCases
                    If Not isFirst Then
                        c = CourtGlobal.Globals.OpenGlobalCase(ppc.CaseID)
                        If listGlobalCases Is Nothing Then listGlobalCases = New List(Of Court.Business.cCase)
                        listGlobalCases.Add(c)
                        ccd = c.CaseDockets.CreateNew
                        listAdditionalCaseDocketsToAutodocket.Add(ccd)
                    End If
                    isFirst = False
                Next
            End If

            Using caseForReport As New Court.Business.cCase(CourtGlobal.Database, CourtGlobal.Globals)
                Using clkParty As New Court.Business.cParty(CourtGlobal.Database, CourtGlobal.Globals)
                    Using clerkAtty As New Court.Business.cParty(CourtGlobal.Database, CourtGlobal.Globals)
                        Using New Court.Business.cParty(CourtGlobal.Database, CourtGlobal.Globals)
                            Dim SelectedCase = SelectedPaymentPlan.PaymentPlanCases.Items(0)
                            caseForReport.Clear()
                            caseForReport.Load(SelectedCase.CaseID)
                            clkParty.Clear()
                            ' The current user's party is added under CLKPartyID and the plan's
                            ' party under DEFPartyID. Both are loaded fresh for each print.
                            clkParty.Load(CourtGlobal.Database.CurrentUser.PartyID)
                            clerkAtty.Clear()
                            clerkAtty.Load(SelectedPaymentPlan.PartyID)
                            r = bReport.CreateReport(query)
                            r.AddBaseItem(SelectedPaymentPlan.ToBaseItem, False)
                            r.AddBaseItem(clkParty.ToBaseItem, "CLKPartyID", True, True)
                            r.AddBaseItem(clerkAtty.ToBaseItem, "DEFPartyID", True, True)
                            If caseForReport.FirstDefendantCaseParty IsNot Nothing Then
                                r.AddBaseItem(caseForReport.FirstDefendantCaseParty.ToBaseItem, "DEFCasePartyID", True, True)
                            End If
                            r.AddBaseItem(caseForReport, "CaseID", True, True)
                            r.PrinterName = "screen"
                            r.SetDestinationObject(caseForReport)
                            ' Copying the autodocket to the other cases waits for this event,
                            ' because the report's autodocket and exported output exist only once
                            ' it fires.
                            AddHandler r.QueryAutoDocketFinalized, AddressOf AutoDocketAdditionalCases
                            Printing.Print(r, caseForReport, Nothing, True, Nothing, False)
                            r = Nothing
                        End Using
                    End Using
                End Using
            End Using
            query = Nothing
        Catch ex As Exception
            ShowError(ex, "")

        End Try
    End Sub

    ''' <summary>
    ''' Filled by PrintReport and emptied by AutoDocketAdditionalCases, so the queue holds dockets
    ''' only between a print and its autodocket event.
    ''' </summary>
    Private listAdditionalCaseDocketsToAutodocket As New List(Of Court.Business.cCaseDocket)

    ''' <summary>
    ''' For each queued docket, it copies the query's autodocket and then adds one document per
    ''' document in the source's first list. Each added document receives the report exported as
    ''' PDF. For example, two source documents produce two documents carrying the same export.
    ''' </summary>
    Private Sub AutoDocketAdditionalCases(ByVal sender As IReport, ByVal e As EventArgs)

        Try
            For Each ccd In listAdditionalCaseDocketsToAutodocket
                Court.Business.cCaseDocket.Copy(sender.Query.QueryAutoDocket, ccd, True)
                For i = 1 To sender.Query.QueryAutoDocket.Documents(0).Count()
                    ccd.Documents(0).CreateNew()
                    ccd.Save()
                    ccd.Documents(0).Items(ccd.Documents(0).Count - 1).SaveImage(sender.ExportToStream(IReport.ExportFormatType.PortableDocFormat), True, 0, True, "", True, True)

                Next
            Next
        Catch


        Finally

            ' The handler is removed and the queue and opened cases are released even when copying
            ' fails. This keeps each OpenGlobalCase made in PrintReport matched by one close.
            RemoveHandler sender.QueryAutoDocketFinalized, AddressOf AutoDocketAdditionalCases
            listAdditionalCaseDocketsToAutodocket.Clear()
            For Each c In listGlobalCases

                CourtGlobal.Globals.CloseGlobalCase(c)
            Next
            listGlobalCases.Clear()
        End Try

    End Sub
    ''' <summary>
    ''' Shared by PrintReport and AutoDocketAdditionalCases. AddRemoveFees declares a local with the
    ''' same name, which hides this field inside that method.
    ''' </summary>
    Private listGlobalCases As New List(Of Court.Business.cCase)

    ''' <summary>
    ''' Looks up the coupon report by query key and type, adds the plan and the two parties, and
    ''' shows it on screen against the plan's first case. A plan with no cases makes Items(0) throw,
    ''' and the Catch shows the error.
    ''' </summary>
    Private Sub PrintCoupons()

        Try
            If SelectedPaymentPlan Is Nothing Then
                MessageBox.Show("Please select a payment plan.", "No Plan Selected", MessageBoxButtons.OK,
                                MessageBoxIcon.Error)

                Return
            End If

            Dim queryCoupon As Court.Business.cQuery = CourtGlobal.Globals.Queries.GetByQueryKeyQueryType("CourtPaymentCouponPerPlan", "Report")
            If queryCoupon Is Nothing Then
                Dim msg As New System.Text.StringBuilder
                msg.AppendLine("The payment plan coupons report has not been set up in the database.")
                MessageBox.Show(msg.ToString, "Setup Incomplete", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            Dim clkParty As New Court.Business.cParty(CourtGlobal.Database, CourtGlobal.Globals)
            clkParty.Load(CourtGlobal.Database.CurrentUser.PartyID)

            Dim clerkAtty As New Court.Business.cParty(CourtGlobal.Database, CourtGlobal.Globals)
            clerkAtty.Load(SelectedPaymentPlan.PartyID)

            Dim r As IReport = bReport.CreateReport(queryCoupon)
            r.AddBaseItem(SelectedPaymentPlan.ToBaseItem, False) 'This adds the PaymentPlanID var
            r.AddBaseItem(clkParty.ToBaseItem, "CLKPartyID", True, True)
            r.AddBaseItem(clerkAtty.ToBaseItem, "DEFPartyID", True, True)
            r.PrinterName = "screen"

            Dim c As New Court.Business.cCase(CourtGlobal.Database, CourtGlobal.Globals)
            c.Load(SelectedPaymentPlan.PaymentPlanCases.Items(0).CaseID)


            Printing.Print(r, c, Nothing, True, Nothing, False)
            c.Dispose()
            queryCoupon = Nothing

        Catch ex As Exception
            ShowError(ex, "")
        End Try

    End Sub

    Private Sub PrintPaymentPlanAgreement()

        Try
            If SelectedPaymentPlan Is Nothing Then
                MessageBox.Show("Please select a payment plan.", "No Plan Selected", MessageBoxButtons.OK,
                                MessageBoxIcon.Error)

                Return
            End If

            ' A query with the PAYMENTPLANAGREEMENT special-use code is used when that code maps
            ' to a value above 0. Otherwise the lookup falls back to the query key and type.
            Dim specialUseCode As Int16 = CInt16FromObj(CourtGlobal.Globals.Lookups.GetCodeFromDescription("PAYMENTPLANAGREEMENT", "QuerySpecialUseCodes"))
            Dim query As Court.Business.cQuery = Nothing
            If specialUseCode > 0 Then
                query = CourtGlobal.Globals.Queries.GetBySpecialUseCode(specialUseCode)
            Else
                query = CourtGlobal.Globals.Queries.GetByQueryKeyQueryType("PAYMENTPLANAGREEMENT", "Report")
            End If
            If query Is Nothing Then
                Dim msg As New System.Text.StringBuilder
                msg.AppendLine("The payment plan agreement has not been set up in the database.")
                msg.AppendLine("Please designate a query in the query table with PAYMENTPLANAGREEMENT as the special use code.")
                MessageBox.Show(msg.ToString, "Setup Incomplete", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            Dim clkParty As New Court.Business.cParty(CourtGlobal.Database, CourtGlobal.Globals)
            clkParty.Load(CourtGlobal.Database.CurrentUser.PartyID)

            Dim clerkAtty As New Court.Business.cParty(CourtGlobal.Database, CourtGlobal.Globals)
            clerkAtty.Load(SelectedPaymentPlan.PartyID)

            Dim r As IReport = bReport.CreateReport(query)
            r.AddBaseItem(SelectedPaymentPlan.ToBaseItem, False) 'This adds the PaymentPlanID var
            r.AddBaseItem(clkParty.ToBaseItem, "CLKPartyID", True, True)
            r.AddBaseItem(clerkAtty.ToBaseItem, "DEFPartyID", True, True)
            r.PrinterName = "screen"

            Dim c As New Court.Business.cCase(CourtGlobal.Database, CourtGlobal.Globals)
            c.Load(SelectedPaymentPlan.PaymentPlanCases.Items(0).CaseID)


            Printing.Print(r, c, Nothing, True, Nothing, False)
            c.Dispose()
            query = Nothing

        Catch ex As Exception
            ShowError(ex, "")
        End Try

    End Sub

    ''' <summary>
    ''' After a party is chosen, setting Row to -1 clears the selection, which saves the plan with
    ''' its new PartyID. Setting it back reloads the details, and RefreshRow shows the new party's
    ''' name.
    ''' </summary>
    Private Sub ChangeResponsibleParty()

        If SelectedPaymentPlan Is Nothing Then
            MessageBox.Show("Please select a payment plan!", "Cannot Perform Action", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        Using frm As New frmSearchParty(False, True)

            If frm.ShowDialog = DialogResult.OK Then

                SelectedPaymentPlan.PartyID = frm.Party.PartyID

                Dim i As Integer = fg.Row
                fg.Row = -1
                fg.Row = i
                RefreshRow(i)
            End If

        End Using

    End Sub

#Region "IDisposable Support"

    ''' <summary>
    ''' Drops the case and plan references, which also detaches their WithEvents handlers, and
    ''' disposes the details panel.
    ''' </summary>
    Private Sub DisposeMyStuff()

        _case = Nothing

        If Not _ucDetails Is Nothing Then _ucDetails.Dispose()
        _selectedPaymentPlan = Nothing

    End Sub

#End Region

    ''' <summary>
    ''' Cases can arrive through two paths: the form's ShowCases event adds them at once and
    ''' rebuilds the grid, and OK adds the final selection. AddCase skips cases already on the plan,
    ''' so a case delivered by both paths is added once.
    ''' </summary>
    Private Sub OpenSearchCaseForm(Optional ByVal pbClearPaymentPlan As Boolean = True)
        Dim frm As New frmSearchCase(Nothing)
        AddHandler frm.ShowCases, AddressOf AddCasesToList
        frm.SelectType = Infragistics.Win.UltraWinGrid.SelectType.Extended
        frm.ListMode = True
        Using frm
            If frm.ShowDialog() = DialogResult.OK Then
                For Each iCase As Integer In frm.SelectedCases
                    AddCase(iCase)
                Next

            End If
            RemoveHandler frm.ShowCases, AddressOf AddCasesToList
        End Using

    End Sub

    ''' <summary>
    ''' Adds every case in the event before rebuilding, so SetupDisplay runs once per batch rather
    ''' than once per case.
    ''' </summary>
    Private Sub AddCasesToList(ByVal sender As Object, ByVal e As CaseSearchEventArgs)
        For Each iCase In e.CaseIDs
            AddCase(iCase, True)
        Next


        SetupDisplay()
    End Sub

    ''' <summary>
    ''' Creates a plan case only when none has this CaseID. If case 17 is already on the plan,
    ''' nothing happens. The new entry is not saved here.
    ''' </summary>
    Private Sub AddCase(ByVal caseID As Integer, Optional ByRef suppressSetup As Boolean = False)

        Dim pc = SelectedPaymentPlan.PaymentPlanCases.Where(Function(x) x.CaseID = caseID).FirstOrDefault
        If pc Is Nothing Then
            pc = SelectedPaymentPlan.PaymentPlanCases.CreateNew
            pc.CaseID = caseID
        End If

    End Sub

End Class
