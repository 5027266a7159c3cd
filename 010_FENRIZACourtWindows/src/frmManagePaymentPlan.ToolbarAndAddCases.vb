' Manages the payment plan form's toolbar, which controls are enabled in each open mode, and the
' adding of cases to a plan through the case search dialog. A toolbar click opens the search form,
' whose ShowCases event calls AddCasesToList, which calls AddCase for each chosen case ID and then
' refreshes the display once. State shared across these methods includes OpenMode, PaymentPlan,
' the _globalCases registry of opened cases, and the loading flags. The first case added with no
' plan open creates a new plan and switches OpenMode to New, so later cases in the same batch are
' appended to that plan.
Option Explicit On

Imports FENRIZA.Court.Windows.Printing
Imports FENRIZA.Court.Business
Imports FENRIZA.GalsaLix
Imports FENRIZA.Court.Windows.CourtGlobal
Imports C1.Win.C1FlexGrid
Imports System.Linq
Imports FENRIZA.SharedRemoting
Imports System.Text
Imports FENRIZA.Court.Business.PastDueAmounts
Partial Public Class frmManagePaymentPlan

    Inherits FENRIZA.DradaNo.FENRIZAForm

#Region "Control Initialize"

#End Region

#Region " Methods "

    ''' <summary>
    ''' Enables or disables controls for the current OpenMode. With no plan, only search and add
    ''' case are available; a new plan allows editing terms and cases; a saved plan allows only
    ''' printing and sending to collections. The interest rate box is read-only in every mode.
    ''' </summary>
    Private Sub SetControls()
        'assume off, turn on when load

        Select Case OpenMode
            Case PlanOpenMode.None

                utmMain.Tools("addcase").SharedProps.Enabled = True
                utmMain.Tools("removecase").SharedProps.Enabled = False
                utmMain.Tools("search").SharedProps.Enabled = True
                utmMain.Tools("print").SharedProps.Enabled = False

                txtMonths.ReadOnly = True
                chkApplyInterest.Enabled = False

                chkSentToCollections.Enabled = False

                btnSavePaymentPlan.Visible = False

                radNumberMonths.Enabled = False
                radPaymentAmount.Enabled = False

                pdbStartDate.Enabled = False

            Case PlanOpenMode.New
                utmMain.Tools("addcase").SharedProps.Enabled = True
                utmMain.Tools("removecase").SharedProps.Enabled = True
                utmMain.Tools("search").SharedProps.Enabled = True
                utmMain.Tools("print").SharedProps.Enabled = False

                txtMonths.ReadOnly = False
                chkApplyInterest.Enabled = True

                chkSentToCollections.Enabled = False

                btnSavePaymentPlan.Visible = True

                radNumberMonths.Enabled = True
                radPaymentAmount.Enabled = True

                pdbStartDate.Enabled = True

            Case PlanOpenMode.Edit

                utmMain.Tools("addcase").SharedProps.Enabled = False
                utmMain.Tools("removecase").SharedProps.Enabled = False
                utmMain.Tools("search").SharedProps.Enabled = True
                utmMain.Tools("print").SharedProps.Enabled = True

                txtMonths.ReadOnly = True
                chkApplyInterest.Enabled = False

                chkSentToCollections.Enabled = True

                btnSavePaymentPlan.Visible = False

                radNumberMonths.Enabled = False
                radPaymentAmount.Enabled = False

                pdbStartDate.Enabled = False

                ' Custom print options are loaded only for saved plans, the only mode in which the
                ' print tool is enabled.
                LoadCustomPrintOptions()

        End Select

        txtInterestRate.ReadOnly = True
        txtInterestRate.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Fills the labels and fields from PaymentPlan and derives OpenMode from it. mbloading is set
    ''' for the duration and cleared again in Finally, so an exception cannot leave it set.
    ''' </summary>
    Private Sub SetupDisplay()
        Try
            If IsDisposed OrElse Disposing Then Return
            mbloading = True

            ' Shows the configured rate first, e.g. a setting of 0.05 gives %5.00 with two decimal
            ' digits; the plan's own rate overwrites this further down when a plan exists.
            txtInterestRate.Text = "%" & Format(Globals.Settings.PaymentPlanInterestRate * 100, "N")
            fgCaseFee.Cols(4).Visible = Globals.Settings.GeneratePaymentPlanPayeeChecks
            fgCaseFee.Cols(5).Visible = Globals.Settings.GeneratePaymentPlanPayeeChecks

            If PaymentPlan IsNot Nothing Then

                ' A plan with a positive ID has been saved and opens for editing; any other plan
                ' is treated as new.
                If PaymentPlan.PaymentPlanID > 0 Then OpenMode = PlanOpenMode.Edit Else OpenMode = PlanOpenMode.New


                LoadGrids()

                lblTotalAmountOutstanding.Text = GetTotalAmountOutstanding().ToString("$0.00")
                lblTotalAmountPaid.Text = Me.PaymentPlan.AmountPaid.ToString("$0.00")
                lblNumberMonths.Text = PaymentPlan.PaymentPlanSchedules.Count.ToString

                ' In a new plan, a month count or payment amount the user has already typed is
                ' kept; otherwise the months box shows the number of schedule rows.
                If (txtMonths.Text.Length <= 0 AndAlso txtPaymentAmount.Text.Length <= 0) OrElse OpenMode <> PlanOpenMode.New Then
                    txtMonths.Text = PaymentPlan.PaymentPlanSchedules.Count.ToString
                End If

                chkApplyInterest.Checked = (PaymentPlan.InterestRate > 0)
                Me.txtInterestRate.Enabled = Me.chkApplyInterest.Checked

                ' The % in this custom format multiplies by 100, so a stored rate of 0.05 displays
                ' as %5.00.
                txtInterestRate.Text = PaymentPlan.InterestRate.ToString("%0.00")

                chkSentToCollections.Checked = PaymentPlan.SentToCollections

                If PaymentPlan.SentToCollections Then
                    chkSentToCollections.Text = String.Format("Sent To Collections ({0}) ({1})", PaymentPlan.SentToCollectionsDate.ToShortDateString, _
                        FormatCurrency(PaymentPlan.SentToCollectionsAmount, 2))
                Else
                    chkSentToCollections.Text = "Send To Collections"
                End If

                lblPaymentPlanNumber.Text = PaymentPlan.ID.ToString

            Else
                ' With no plan loaded, the totals are zeroed and the form returns to the no-plan
                ' mode.
                OpenMode = PlanOpenMode.None
                lblTotalAmountOutstanding.Text = "$0.00"
                lblNumberMonths.Text = "0"
            End If

            mbloading = False

        Catch ex As Exception
            ShowError(ex, "")
        Finally
            mbloading = False
        End Try
    End Sub

    ''' <summary>
    ''' Applies configured defaults for new plans only. A positive default month count takes
    ''' priority over a default payment amount: with 12 months and $50 both set, the months option
    ''' is chosen with 12; when both are zero, nothing changes.
    ''' </summary>
    Private Sub SetDefaults()
        'only do defaults for new plans
        If OpenMode = PlanOpenMode.New Then
            Dim iMonths As Integer = Globals.Settings.PaymentPlan_DefaultMonths
            Dim dPaymentAmount As Decimal = Globals.Settings.PaymentPlan_DefaultPaymentAmount

            If iMonths > 0 Then
                Me.radNumberMonths.Checked = True
                Me.lblNumberMonths.Visible = True
                Me.txtMonths.Text = iMonths.ToString
            ElseIf dPaymentAmount > 0 Then
                Me.radPaymentAmount.Checked = True
                Me.txtPaymentAmount.Visible = True
                Me.txtPaymentAmount.Text = dPaymentAmount.ToString
                Me.txtPaymentAmount.Refresh()
            End If

            Me.ugbPaymentInfo.Refresh()
        End If
    End Sub

#Region " Command Toolbar Events "

    Private Sub utmMain_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick
        ' Report tools carry an integer in the third underscore-separated part of their key, e.g.
        ' "report_x_7" prints report 7, so such keys need at least three parts and a numeric third
        ' part.
        If e.Tool.SharedProps.Category.ToLower = "report" Then
            'print report
            Dim sAry() As String = e.Tool.Key.Split("_"c)
            Printing.ClearPrintVariables()
            PrintReport(CInt(sAry(2)))
            Exit Sub
        End If
        Select Case e.Tool.Key.ToLower(Globalization.CultureInfo.CurrentUICulture)

            Case "search"
                ' Search clears the current plan before looking up cases, while add case keeps it
                ' so the chosen cases join it.
                OpenSearchCaseForm(True)

            Case "addcase"
                OpenSearchCaseForm(False)

            Case "removecase"

                DeleteCaseFromPlan()

        End Select
    End Sub

    Private Sub OpenSearchCaseForm(Optional pbClearPaymentPlan As Boolean = True)
        If pbClearPaymentPlan Then ClearPaymentPlan()
        ' A new plan whose save did not complete is kept, so no new search starts over it.
        If pbClearPaymentPlan AndAlso OpenMode = PlanOpenMode.New Then Exit Sub

        Dim frmSearch As New frmSearchCase(Nothing)
        ' The handler is attached before the dialog opens because cases are added while it is
        ' showing, and it is detached afterwards so the disposed dialog no longer refers to this
        ' form.
        AddHandler frmSearch.ShowCases, AddressOf AddCasesToList
        frmSearch.SelectType = Infragistics.Win.UltraWinGrid.SelectType.Extended
        frmSearch.ListMode = True

        ' When the setting is on and at least one case row exists, the search starts already
        ' filtered to the first listed case's first defendant.
        If fgCases.Rows.Count > fgCases.Rows.Fixed AndAlso _plan.GlobalClass.Settings.PaymentPlanCaseSearchDefaultParty Then
            _currentCase = TryCast(fgCases.Rows(fgCases.Rows.Fixed).UserData, cCase)

            If _currentCase IsNot Nothing AndAlso _currentCase.FirstDefendant IsNot Nothing Then
                frmSearch.AutoSearch = True
                frmSearch.AutoSearchType = frmSearchCase.CaseSearchType.Party
                frmSearch.PartyPIN = _currentCase.FirstDefendant.PartyID
                frmSearch.ReturnOnOne = False 'feature needs to be ok with that
            End If
        End If

        Using frmSearch
            frmSearch.ShowDialog()

            RemoveHandler frmSearch.ShowCases, AddressOf AddCasesToList
        End Using

        ' Amounts are recalculated after the dialog closes, because cases may have been added to a
        ' new plan while it was open.
        If OpenMode = PlanOpenMode.New Then
            CalculateAmountsAndPopulatefgPayments()
        End If
    End Sub

    ''' <summary>
    ''' Adds every case the search returned. Per-case setup is suppressed so the display is rebuilt
    ''' once for the batch rather than once per case.
    ''' </summary>
    Private Sub AddCasesToList(ByVal sender As Object, ByVal e As CaseSearchEventArgs)


        For Each caseID As Integer In e.CaseIDs
            AddCase(caseID, True)
        Next

        SetupDisplay()

        If OpenMode = PlanOpenMode.New Then
            CalculateAmountsAndPopulatefgPayments()
        End If

        ' Selects the last data row, which holds the most recently added case; with only fixed
        ' rows, no row remains selected.
        fgCases.Row = -1
        If fgCases.Rows.Count > fgCases.Rows.Fixed Then
            fgCases.Row = fgCases.Rows.Count - 1
        End If
    End Sub

    ''' <summary>
    ''' Opens a case, subscribes to its change events and registers it in _globalCases. An ID that
    ''' is already registered is ignored, so adding the same case twice has no effect, and a case
    ''' that cannot be opened leaves everything unchanged.
    ''' </summary>
    Private Sub AddCase(ByVal caseID As Integer, Optional ByRef suppressSetup As Boolean = False)
        If Not _globalCases.ContainsKey(caseID) Then
            Dim pcase As cCase = Globals.OpenGlobalCase(caseID)

            If pcase IsNot Nothing Then
                AddHandler pcase.ChildChanged, AddressOf HandleCaseChildChanged
                AddHandler pcase.NewChildSaved, AddressOf HandleCaseNewChildSaved
                AddHandler pcase.ChildAdded, AddressOf HandleCaseChildAdded
                AddHandler pcase.ChildRemoved, AddressOf HandleCaseChildRemoved
                _globalCases.Add(pcase.CaseID, pcase)
            Else
                Exit Sub
            End If

            Select Case OpenMode
                ' With no plan open, the user is asked whether to create one; "payment plan" in
                ' the message and title is replaced by the persisted label text when one is
                ' stored.
                Case PlanOpenMode.None

                    Dim data As List(Of PersistText) = PersistUI.GetTextPersistData(Name, "")
                    Dim dataItem As PersistText = data.FirstOrDefault(Function(x) x.ControlName = "lblReplacePaymentPlanWithThisText")

                    If dataItem IsNot Nothing Then
                        lblReplacePaymentPlanWithThisText.Text = dataItem.TextReplacement
                    End If

                    Dim msg As New Text.StringBuilder

                    If pcase.PaymentPlans.Count > 0 Then
                        ' One existing plan reads "part of a payment plan."; three read "part of 3
                        ' payment plans."
                        msg.AppendLine(String.Format("This case is already a part of {0} payment plan{1}.", IIf(pcase.PaymentPlans.Count = 1, "a", pcase.PaymentPlans.Count), IIf(pcase.PaymentPlans.Count > 1, "s", "")))
                    Else
                        msg.AppendLine("This case is not in a payment plan.")
                    End If

                    msg.AppendLine("Create a new payment plan?")

                    ' StringBuilder.Replace is case-sensitive, so the body uses the lower-cased
                    ' label text while the title below replaces the capitalised phrase with the
                    ' label as stored.
                    msg = msg.Replace("payment plan", lblReplacePaymentPlanWithThisText.Text.ToLower)

                    Dim title As String = "Create Payment Plan?"
                    title = title.Replace("Payment Plan", lblReplacePaymentPlanWithThisText.Text)

                    ' Declining reverses the event subscriptions, unregisters the case and closes
                    ' it, leaving no trace of the case on the form.
                    If MessageBox.Show(msg.ToString, title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> System.Windows.Forms.DialogResult.Yes Then
                        RemoveHandler pcase.ChildChanged, AddressOf HandleCaseChildChanged
                        RemoveHandler pcase.NewChildSaved, AddressOf HandleCaseNewChildSaved
                        RemoveHandler pcase.ChildAdded, AddressOf HandleCaseChildAdded
                        RemoveHandler pcase.ChildRemoved, AddressOf HandleCaseChildRemoved
                        _globalCases.Remove(pcase.CaseID)
                        Globals.CloseGlobalCase(pcase)
                        Exit Sub
                    End If

                    ' Accepting creates an empty plan whose first case is this one; switching to
                    ' New means the remaining cases of a batch take the branch below. In Edit mode
                    ' neither branch runs, so the case is only registered.
                    OpenMode = PlanOpenMode.New
                    Dim plan As New Business.cPaymentPlan(Nothing, Nothing)
                    plan.PaymentPlanCases.CreateNew.CaseID = caseID

                    Me.PaymentPlan = plan

                Case PlanOpenMode.New

                    PaymentPlan.PaymentPlanCases.CreateNew.CaseID = caseID

            End Select

            If Not suppressSetup Then
                SetupDisplay()
                fgCases.Row = -1
                If fgCases.Rows.Count > fgCases.Rows.Fixed Then
                    fgCases.Row = fgCases.Rows.Count - 1
                End If
            End If


            ' Totals are recalculated after each case in a new plan, even when the display setup
            ' was suppressed.
            If OpenMode = PlanOpenMode.New Then
                CalculateAmountsAndPopulatefgPayments()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Merges the case's parties into the items already in cboParty, keyed by party ID so each
    ''' party appears once, leaving out parties of the court type's judge party type, then rebinds
    ''' the combo to the merged list. The existing items must all be cCaseParty objects, or the cast
    ''' fails.
    ''' </summary>
    Private Sub AddCaseToPartyCombo(ByVal pcase As cCase)
        If pcase IsNot Nothing Then

            Dim oPartyList As New Dictionary(Of Integer, cCaseParty)

            For Each cp As Object In cboParty.Items
                oPartyList.Add(CType(cp, cCaseParty).PartyID, CType(cp, cCaseParty))
            Next

            For Each pParty As cCaseParty In pcase.CaseParties
                If Not oPartyList.ContainsKey(pParty.PartyID) Then
                    'Can not assume judge will be a case party type in every county. we look it up differently.
                    If pParty.CasePartyType <> Globals.CourtTypes(pcase.CourtTypeID).CasePartyTypeJDG Then
                        oPartyList.Add(pParty.PartyID, pParty)
                    End If
                End If
            Next

            Dim parties As New List(Of cCaseParty)
            For Each kvp As KeyValuePair(Of Integer, cCaseParty) In oPartyList
                parties.Add(kvp.Value)
            Next
            oPartyList.Clear()
            oPartyList = Nothing


            With cboParty
                .ValueMember = "PartyID"
                .DisplayMember = "DisplayName"
                .DataSource = parties
            End With
        End If
    End Sub

    ''' <summary>
    ''' Performs the same merge as AddCaseToPartyCombo for any combo box passed in: existing items
    ''' and the case's non-judge parties are combined by party ID and the combo is rebound to the
    ''' result.
    ''' </summary>
    Private Sub LoadCasePartyListForComboBox(ByVal pCase As cCase, ByRef cbo As ComboBox)

        If Not pCase Is Nothing Then

            Dim parties As List(Of cCaseParty) = Nothing

            Dim oPartyList As Dictionary(Of Integer, cCaseParty) = Nothing

            parties = New List(Of cCaseParty)
            oPartyList = New Dictionary(Of Integer, cCaseParty)

            For Each cp As Object In cbo.Items
                oPartyList.Add(CType(cp, cCaseParty).PartyID, CType(cp, cCaseParty))
            Next

            For Each pParty As cCaseParty In pCase.CaseParties
                If Not oPartyList.ContainsKey(pParty.PartyID) Then
                    'Can not assume judge will be a case party type in every county. we look it up differently.
                    If pParty.CasePartyType <> Globals.CourtTypes(pCase.CourtTypeID).CasePartyTypeJDG Then
                        oPartyList.Add(pParty.PartyID, pParty)
                    End If
                End If
            Next

            For Each kvp As KeyValuePair(Of Integer, cCaseParty) In oPartyList
                parties.Add(kvp.Value)
            Next

            oPartyList.Clear()
            oPartyList = Nothing

            With cbo
                .ValueMember = "PartyID"
                .DisplayMember = "DisplayName"
                .DataSource = parties
            End With
        End If
    End Sub

    ''' <summary>
    ''' Walks the data rows below the fixed rows; since each call merges with what the combo already
    ''' holds, cboParty ends up with the parties of every listed case.
    ''' </summary>
    Private Sub LoadPartyCombo()
        ' parties list
        Dim cas As cCase = Nothing

        For Each drow As Row In fgCases.Rows
            If drow.Index >= fgCases.Rows.Fixed Then
                cas = TryCast(drow.UserData, cCase)

                If cas IsNot Nothing Then
                    LoadCasePartyListForComboBox(cas, cboParty)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fills the plan type combo with the types available for the case, sorted by name, and hides
    ''' the group when there are none. A blank item with value 0 is inserted first.
    ''' _loadingPaymentPlanTypes is set while the combo is filled and cleared in Finally.
    ''' </summary>
    Private Sub LoadPaymentPlanTypes(ByVal pcase As cCase)
        Try
            _loadingPaymentPlanTypes = True

            Dim iTypes As List(Of cPaymentPlanType) = Globals.PaymentPlanTypes.GetPaymentPlanTypes(pcase)
            Dim types As List(Of cPaymentPlanType) = iTypes.OrderBy(Function(x As cPaymentPlanType) x.PaymentPlanType).ToList

            ugbPaymentPlanType.Visible = (types.Count > 0)


            Dim tlist As List(Of cComboItem) = types.Select(Function(x) New cComboItem(x.PaymentPlanType, x.PaymentPlanTypeID)).ToList
            tlist.Insert(0, New cComboItem("", 0))
            cboPaymentPlanType.DisplayMember = "Display"
            cboPaymentPlanType.ValueMember = "Value"
            cboPaymentPlanType.DataSource = tlist

            ' A plan with a type keeps it; otherwise the first type marked as default is chosen,
            ' falling back to the alphabetically first. With types "B" (default) and "A", the list
            ' is blank, A, B, and B is selected.
            If PaymentPlan Is Nothing OrElse PaymentPlan.PaymentPlanTypeID = 0 Then
                'set default select
                Dim defaultSelect As cPaymentPlanType = types.Where(Function(x As cPaymentPlanType) x.DefaultType).FirstOrDefault
                If defaultSelect Is Nothing AndAlso types.Count > 0 Then
                    defaultSelect = types.OrderBy(Function(x As cPaymentPlanType) x.PaymentPlanType).ElementAt(0)
                End If

                If defaultSelect IsNot Nothing Then
                    cboPaymentPlanType.SelectedValue = defaultSelect.PaymentPlanTypeID
                End If
            Else
                cboPaymentPlanType.SelectedValue = PaymentPlan.PaymentPlanTypeID
            End If

            types.Clear()
        Finally
            _loadingPaymentPlanTypes = False
        End Try
    End Sub

#End Region

#End Region

End Class
