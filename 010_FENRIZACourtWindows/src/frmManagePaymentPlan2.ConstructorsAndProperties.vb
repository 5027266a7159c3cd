Imports FENRIZA.Court.Business


Partial Public Class frmManagePaymentPlan2
    Inherits DradaNo.FENRIZAForm

    #Region " Class Level Variables "

    Private _fgCasesLoading As Boolean = False
    Private _fgCaseFeesLoading As Boolean = False
    Private _fgPaymentPlansLoading As Boolean = False
    Private _fgPaymentPlanCaseFeesLoading As Boolean = False
    Private _fgPaymentScheduleLoading As Boolean = False
    Private _planSummaryLoading As Boolean = False
    Private _loadingPaymentPlanTypes As Boolean = False
    Private mbloading As Boolean = False
    Private mbTextChanged As Boolean = False
    Private mbPaymentAmountTextChanged As Boolean = False    
    Private _globalCases As New Dictionary(Of Int32, cCase)
    Private _openMode As PlanOpenMode = PlanOpenMode.None
    Private Property Splits As Boolean = False
    Private Property ValidSplits As Boolean = False

    #End Region

    #Region " Constructors "
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Create custom grid styles
        CreateStyles()

        'Initialize control visibility
        InitializeVisibility()

        'Set the open mode
        OpenMode = PlanOpenMode.None

        ' Runs after InitializeComponent so a saved replacement overrides the designer text. With
        ' no saved entry the designer text stays.
        Dim olist = PersistUI.GetTextPersistData(Name, "")
        Dim temp = (From x In olist Where x.ControlName = "lblReplacePaymentPlanWithThisText").FirstOrDefault
        If (temp IsNot Nothing) Then

            lblReplacePaymentPlanWithThisText.Text = temp.TextReplacement
        End If
    End Sub

    Public Sub New(caseId As Int32)
        Me.New()

        ' Me.New has already run, so grids and styles exist before the case is added.
        AddCase(caseId)

        ' Call refresh method to load the cases loaded above
        RefreshFgCases()

    End Sub

    Public Sub New(ByVal caseIds As List(Of Int32))
        Me.New()

        ' A Nothing or empty list opens the form with no cases and no grid refresh.
        If caseIds IsNot Nothing AndAlso caseIds.Count > 0 Then

            For Each id In caseIds
                AddCase(id)
            Next

            ' Call refresh method to load the cases loaded above
            RefreshFgCases()
        End If
    End Sub

    #End Region

    #Region " Properties "

    Public Property SelectedCase As cCase
        Get
            Return _selectedCase
        End Get
        Set(value As cCase)
            ' The field is set before the refresh so RefreshFgCaseFees sees the new case.
            _selectedCase = value

            ' Refresh case fees on selected case change
            RefreshFgCaseFees()

            If Me._selectedCase IsNot Nothing Then
                Dim caseFeeTitle As String = String.Format("Case Fees for Case # {0} ", Me._selectedCase.CaseNumber)
                ' The group box text is rewritten only when it differs from the current title.
                If Me.ugbCaseFees.Text <> caseFeeTitle Then
                    Me.ugbCaseFees.Text = caseFeeTitle
                End If
            Else
                ugbCaseFees.Text = "No Case Selected"
            End If
        End Set
    End Property

    Private WithEvents _selectedPaymentPlan As cPaymentPlan = Nothing
    Public Property SelectedPaymentPlan As cPaymentPlan
        Get
            Return _selectedPaymentPlan
        End Get
        Set(value As cPaymentPlan)
            ' Assigned first so every dependent list rebuilds from the new plan.
            _selectedPaymentPlan = value

            ' Refresh payment plan and plan case fee lists on
            ' selected payment plan change
            RefreshItemsForPaymentPlanSelectionChange()
        End Set
    End Property


    Public ReadOnly Property PaymentPlans As List(Of cPaymentPlan)
        Get
            ' Created on first use, so this property never returns Nothing.
            If _paymentPlans Is Nothing Then
                _paymentPlans = New List(Of cPaymentPlan)
            End If
            Return _paymentPlans
        End Get
    End Property

    Private ReadOnly Property CasePartyList As List(Of cCaseParty)
        Get
            Dim cps As List(Of cCaseParty) = Nothing
            ' Returns Nothing, not an empty list, when no cases are loaded, so a bound combo gets
            ' no data source.
            If Me._globalCases IsNot Nothing And Me._globalCases.Count > 0 Then
                cps = (From c In Me._globalCases.Values _
                    From p As cCaseParty In c.CaseParties
                    Select p).ToList
            End If
            Return cps
        End Get
    End Property

    ''' <summary>
    ''' Returns a list of payment plans grouped by reference number
    ''' and used in the plan summary window to show the financial
    ''' breakdown of the payment plan
    ''' </summary>
    Private ReadOnly Property PaymentPlanGroups As List(Of List(Of cPaymentPlan))
        Get
            Dim pps As List(Of List(Of cPaymentPlan)) = Nothing
            If Me.PaymentPlans IsNot Nothing AndAlso Me.PaymentPlans.Count > 0 Then
                ' One inner list per ReferenceNumber, in the order each reference first appears.
                ' An empty plan list gives Nothing.
                pps = Me.PaymentPlans.GroupBy(Function(x) x.ReferenceNumber).Select(Function(y) y.ToList).ToList
                Return pps
            End If
            Return Nothing
        End Get
    End Property

    Private Property OpenMode As PlanOpenMode
        Get
            Return Me._openMode
        End Get
        Set(value As PlanOpenMode)
            ' SetControls runs on every assignment, even when the mode is unchanged.
            Me._openMode = value

            ' Each time open mode changes, reset controls
            SetControls()
        End Set
    End Property

    Private ReadOnly Property HasUnsavedPlans As Boolean
        Get
            Dim unsavedPlans As Boolean = False
            If Me.PaymentPlans IsNot Nothing AndAlso Me.PaymentPlans.Count > 0 Then
                ' A PaymentPlanID of zero or less marks a plan not yet saved, such as one made by
                ' AddPaymentPlan.
                unsavedPlans = (From pp As cPaymentPlan In Me.PaymentPlans
                    Where pp.PaymentPlanID <= 0).Any
            End If
            Return unsavedPlans
        End Get
    End Property

    #End Region

    #Region " Methods "


    #Region " UI and Visibility "

    
    Private Function GetReplacedPaymentPlanText(s As String) As String

        Dim ret As String = s
        Dim replaceString As String = Me.lblReplacePaymentPlanWithThisText.Text
        Dim textToReplace As String = "Payment Plan"

        ' String.Replace is case-sensitive, so only the exact text "Payment Plan" is swapped. The
        ' label is read on every call, so a changed label applies to later messages.
        If ret.Contains(textToReplace) Then

            ret = ret.Replace(textToReplace, replaceString)

        End If

        Return ret
    End Function

    Private Function ShowPaymentPlanInputBox(prompt As String, caption As String) As String

        prompt = GetReplacedPaymentPlanText(prompt)
        caption = GetReplacedPaymentPlanText(caption)

        ' InputBox returns an empty string when the user cancels.
        Return InputBox(prompt, caption)

    End Function


    Private Function ShowPaymentPlanMessageBox(message As String, caption As String, buttons As MessageBoxButtons) As DialogResult

        message = GetReplacedPaymentPlanText(message)
        caption = GetReplacedPaymentPlanText(caption)

        Return MessageBox.Show(message, caption, buttons)

    End Function

    Private Sub InitializeVisibility()

        ' Set the text for the send to collections check box
        Me.chkSentToCollections.Text = "Send to Collections"

        ' Disable send to collections until closed mode
        Me.chkSentToCollections.Enabled = False

        ' Set case fees label
        Me.ugbCaseFees.Text = "No Case Selected"

        ' Set the visibility of the case fees payee panel
        SetCaseFeePayeeVisibility()

    End Sub

    Private Sub LoadCustomPrintOptions()

        ' CType throws if the "print" tool is not a PopupMenuTool.
        Dim ptPrint As Infragistics.Win.UltraWinToolbars.PopupMenuTool = CType(utmMain.Tools("print"), Infragistics.Win.UltraWinToolbars.PopupMenuTool)

		FENRIZA.Court.Windows.CourtGlobal.PopulateFormsOnToolbar(utmMain, "ManagePaymentPlan", ptPrint, 0)

    End Sub

    #End Region

    #Region " Case Grid Population "


    #End Region

    #Region " Case Fees Grid Population "

    Private Sub CreateStyles()

        ' Create a new style that will be used to disable payee selection
        With fgCaseFees.Styles.Add("DoNotSelectPayee", "Normal")
            .BackColor = Color.Silver
        End With

        SetStyleForCaseFeesSelectAll()

    End Sub

    Private Sub SetStyleForCaseFeesSelectAll()

        With fgCaseFees.Styles.Add("SELECT", fgCaseFees.Styles.Fixed)
            .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            .ImageAlign = C1.Win.C1FlexGrid.ImageAlignEnum.CenterCenter
            .DataType = GetType(System.Boolean)
        End With
        ' Cell (0, 2) is the header of column 2. Its Boolean style lets that header show a
        ' select-all check box.
        fgCaseFees.SetCellStyle(0, 2, fgCaseFees.Styles("SELECT"))

    End Sub

#End Region

    #Region " Payment Plans Grid Population "

    Private Sub SetStyleForPaymentPlanResponsibleParty()

        ' Create a new combobox that will be used to edit responsible party
        ' selection
        Dim cb As New ComboBox
        With cb
            .DisplayMember = "DisplayName"
            .ValueMember = "PartyID"
            .DataSource = Me.CasePartyList
            .DropDownStyle = ComboBoxStyle.DropDownList
        End With

        ' Column 4 edits PartyID values taken from every party of every loaded case. The list is
        ' read once, when this style is built.
        With Me.fgPaymentPlans.Styles.Add("ResponsibleParty", "Normal")

            .Editor = cb

        End With
        Me.fgPaymentPlans.Cols(4).Style = Me.fgPaymentPlans.Styles("ResponsibleParty")

    End Sub

    Private Sub SetStyleForPaymentPlanType(paymentPlan As cPaymentPlan, rowIndex As Int32)

        If paymentPlan IsNot Nothing AndAlso paymentPlan.PaymentPlanCases IsNot Nothing Then

            ' Only the plan's first case decides which plan types are offered, even when the plan
            ' spans several cases.
            Dim ppc As cPaymentPlanCase = paymentPlan.PaymentPlanCases.FirstOrDefault

            If ppc IsNot Nothing Then

                ' Item throws if the case ID is not a key in _globalCases, so the plan's first
                ' case must already be loaded. The Nothing check only covers a stored Nothing
                ' value.
                Dim c As cCase = Me._globalCases.Item(ppc.CaseID)

                If c IsNot Nothing Then

                    ' Get the list of paymnet plan types allowed for this case
                    Dim paymentPlanTypes As List(Of cPaymentPlanType) =
                        CourtGlobal.Globals.PaymentPlanTypes.GetPaymentPlanTypes(c)

                    Dim pptList = (From ppt In paymentPlanTypes Order By ppt.PaymentPlanType Select ppt).ToList

                    ' Convert to list of combobox items
                    Dim ppts = (From ppt In pptList
                        Select New cComboItem(ppt.PaymentPlanType, ppt.PaymentPlanTypeID)).ToList

                    ' Insert blank item
                    ppts.Insert(0, New cComboItem("", 0))

                    Dim cb As New ComboBox
                    With cb

                        .DisplayMember = "Dislpay"
                        .ValueMember = "Value"
                        .DataSource = ppts
                        .DropDownStyle = ComboBoxStyle.DropDownList

                    End With

                    With Me.fgPaymentPlans.Styles.Add("PlanType" & rowIndex.ToString(), "Normal")

                        .Editor = cb

                    End With

                    ' The editor is applied to one cell (column 3 of this row), so each plan row
                    ' gets its own type list.
                    Me.fgPaymentPlans.SetCellStyle(rowIndex, 3, Me.fgPaymentPlans.Styles("PlanType" & rowIndex.ToString()))

                End If

            End If

        End If

    End Sub

#End Region

#Region " Grid Methods "

    Private Sub ClearFg(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)

        'Clear flexgrid 
        'Outlook grid clears by removing sub totals if set,
        'setting rows = fixed rows and code to remove subtotals
        'This code causes smart caging problem in the flexgrid.
        'Setting rows = fixed rows does not remove
        'sub total rows from the flexgrid rows collection (verified with debugger)
        'Instead of using setting rows = fixed rows use
        'newly exposed method Rows.RemoveRange for us row collection object
        'We can then set the row dimension to the number of fixed defined for the flexgrid.

        If Not fg.Rows Is Nothing AndAlso fg.Rows.Count > fg.Rows.Fixed Then
            fg.Rows.RemoveRange(fg.Rows.Fixed, fg.Rows.Count - fg.Rows.Fixed)
        End If

    End Sub

    Private Sub SetSelectedRowForFg(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, selectedRow As Int32)

        If fg.Rows.Count > 1 Then
            ' Clearing the row first makes the next assignment a real change even when selectedRow
            ' is already current, so the grid's row-change handling runs again. The Count > 1
            ' check assumes one fixed header row.
            fg.Row = -1
            fg.Row = selectedRow
        End If

    End Sub

    Private Function AddFgRow(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal o As Object) As C1.Win.C1FlexGrid.Row
        Dim r As C1.Win.C1FlexGrid.Row
        r = fg.Rows.Add()
        ' UserData carries the business object so a row can be mapped back to its plan, case or
        ' fee.
        r.UserData = o
        Return r
    End Function

#End Region

    #Region " Payment Plan "

    Private Sub RefreshItemsForPaymentPlanSelectionChange()

        ' Always refresh payment plan case fees
        RefreshFgPaymentPlanCaseFees()

        ' Refresh case fees selection
        RefreshFgCaseFees()

        ' Refresh payment plan summary
        RefreshPaymentPlanSummary()

        ' Refresh payment plan schedule
        RefreshFgSchedule()

    End Sub

    Private Sub RefreshPaymentPlanSummary()

        ' Clear the summary
        ClearPlanSummary()

        'Set dock window to selected payment plans
        LoadSelectedPlanSummary()

    End Sub

    Private Function AddPaymentPlan() As cPaymentPlan

        Dim pp As New cPaymentPlan(CourtGlobal.Database, CourtGlobal.Globals)
        ' New plans always start as ACTIVE.
        pp.Status = "ACTIVE"
        Me.PaymentPlans.Add(pp)

        ' If we are adding a payment plan and not 
        ' already in open mode, set the open mode to new
        If Me.OpenMode = PlanOpenMode.None Then
            Me.OpenMode = PlanOpenMode.New
        End If

        Return pp

    End Function

    Private Sub AddFeeToPlan(cf As cCaseFee)

        If Me.SelectedPaymentPlan IsNot Nothing Then
            ' The fee joins at its full effective outstanding amount and 100 percent. For example,
            ' 250.00 outstanding gives AmountOutstanding and TotalAmount of 250.00.
            Dim ppcf As cPaymentPlanCaseFee = Me.SelectedPaymentPlan.PaymentPlanCaseFees.CreateNew
            ppcf.CaseFeeID = cf.CaseFeeID
            ppcf.AmountOutstanding = cf.EffectiveAmountOutstanding
            ppcf.TotalAmount = ppcf.AmountOutstanding
            ppcf.Percentage = 100D

            ' Look for plan case already existing
            Dim ppc As cPaymentPlanCase = (From c As cPaymentPlanCase In Me.SelectedPaymentPlan.PaymentPlanCases
                Where c.CaseID = cf.CaseID).FirstOrDefault
            ' Keeps one plan case per case ID. It is created only with the first fee from that
            ' case.
            If ppc Is Nothing Then
                Dim temp As cPaymentPlanCase = Me.SelectedPaymentPlan.PaymentPlanCases.CreateNew
                temp.CaseID = cf.CaseID
            End If
        End If

    End Sub

    Private Sub RemoveFeeFromPlan(cf As cCaseFee)

        If Me.SelectedPaymentPlan IsNot Nothing Then
            
            Dim ppcf As cPaymentPlanCaseFee = (From x As cPaymentPlanCaseFee In Me.SelectedPaymentPlan.PaymentPlanCaseFees
                    Where x.CaseFeeID = cf.CaseFeeID).FirstOrDefault
            ' If the fee is not on the selected plan, nothing changes.
            If ppcf IsNot Nothing Then


                ' Remove the fee
                Me.SelectedPaymentPlan.PaymentPlanCaseFees.Remove(ppcf.PaymentPlanCaseFeeID)

                ' If there aren't any other payment plan case fees for this case,
                ' also remove the case
                Dim caseId As Int32 = cf.CaseID
                ' This counts after the removal, so the plan case is dropped only when the last
                ' fee for that case leaves the plan.
                Dim fees As Integer = (From x As cPaymentPlanCaseFee In Me.SelectedPaymentPlan.PaymentPlanCaseFees Where x.CaseID = caseId).Count
                If fees <= 0 Then

                    ' Look for plan case already existing
                    Dim ppc As cPaymentPlanCase = (From c As cPaymentPlanCase In Me.SelectedPaymentPlan.PaymentPlanCases
                        Where c.CaseID = caseId).FirstOrDefault
                    Me.SelectedPaymentPlan.PaymentPlanCases.Remove(ppc)

                End If
            End If
        End If
    End Sub


#End Region

    #End Region

End Class
