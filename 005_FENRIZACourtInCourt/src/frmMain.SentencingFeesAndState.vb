' Fills the sentencing fee grid and passes the current case and charge selection to whichever
' detail tab is showing. PopulateState is the entry point: it moves the call onto the UI thread
' and refreshes menus and labels through PopulateMainState. It then holds _loading while
' PopulateDetailState picks one populate routine by the active detail tab key. The docket, motion
' and compliance controls are created on first use; on later calls they receive a ForceReload
' flag, which is cleared after each hand-off. The sentencing utility region finds child controls
' by name inside utcSentencing and sets tab check images, and the trailing handlers re-raise child
' events from the form.
Imports FENRIZA.Controls
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Core
Imports FENRIZA.SharedRemoting
Imports C1.Win.C1FlexGrid

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Sentencing "

    ''' <summary>
    ''' Rows with no cCaseFee in UserData, such as the fixed header row, are left as they are. Other
    ''' rows go through the mapping step and then the style step.
    ''' </summary>
    Private Sub RefreshSentencingFeeGridRow(piRow As Integer)
        Dim loRow As Row
        Dim loCaseFee As cCaseFee

        loRow = fgSentencingFees.Rows(piRow)
        loCaseFee = TryCast(loRow.UserData, cCaseFee)
        If loCaseFee Is Nothing Then Return

        MapSentencingFeeGridRowToCaseFee(loRow, loCaseFee)
        SetSentencingFeeGridCellStyles(loRow, loCaseFee)
    End Sub

    Private Sub RefreshSentencingTotalBalanceLabel()
        ' The amount comes from the selected case, not from the rows in the grid, so it covers
        ' every outstanding assessed amount on the case. "C" formats it as currency in the current
        ' culture.
        lblBalanceDueAmt.Text = GetSelectedCase.TotalAssessedAmountOutstanding.ToString("C")
    End Sub

    Private Sub SetSentencingCaseFeesGridCellButtons()

        ' In C1FlexGrid a ComboList of "|..." shows an ellipsis button and still allows typing in
        ' the cell.
        fgSentencingFees.Cols(9).ComboList = "|..."
        fgSentencingFees.Cols(10).ComboList = "|..."
        fgSentencingFees.Cols(4).ComboList = "|..."
        fgSentencingFees.Cols(5).ComboList = "|..."

        ' A plain "..." gives column 7 the button only, so its value cannot be typed directly.
        fgSentencingFees.Cols(7).ComboList = "..."

        ' Replaces the ellipsis glyph with the calendar icon on every button cell of this grid.
        fgSentencingFees.CellButtonImage = My.Resources.Calendar_16
    End Sub

    ''' <summary>
    ''' Loads the Fees Grid on the sentencing tab.
    ''' </summary>
    ''' <remarks>
    ''' Fees will be determined by the charges selected on the left hand side of the screen in the table.
    ''' If no charges are selected, the grid will be defaulted to the charge in the first row.
    ''' </remarks>
    Private Sub LoadSentencingCaseFeesGrid()
        ' The grid is cleared and its buttons are set before any early return, so a call with no
        ' charges leaves an empty grid that is still configured.
        ClearSentencingCaseFeesGrid()
        SetSentencingCaseFeesGridCellButtons()

        ' With no charges the balance label is not refreshed either.
        If SentenceStatusControl.CaseCharges Is Nothing OrElse SentenceStatusControl.CaseCharges.Count <= 0 Then Return

        Dim loCaseFees As New List(Of cCaseFee)
        ' Default case, taken from the first charge; only the branch without charge selection
        ' keeps this value.
        Dim loCase As cCase = SentenceStatusControl.CaseCharges(0).ParentCase

        RefreshSentencingTotalBalanceLabel()
        ' With charge selection, each charge adds the fees linked to it through CaseFeeCharges.
        ' Sorting happens per charge, so charges A then B give A's fees by CaseFeeID followed by
        ' B's. No Distinct is applied, so a fee linked to both A and B appears in two rows.
        If _useChargeSelection Then
            For Each loCharge As cCaseCharge In SentenceStatusControl.CaseCharges
                ' AddRange runs the lambda right away; the local copy makes each query capture the
                ' charge of the current iteration.
                Dim lcCharge As cCaseCharge = loCharge
                loCase = lcCharge.ParentCase
                loCaseFees.AddRange(loCase.CaseFees.Where(Function(f) f.CaseFeeCharges.Where(Function(u) u.CaseChargeID = lcCharge.CaseChargeID).Count > 0).OrderBy(Function(y) y.CaseFeeID))
            Next
        Else
            ' Without charge selection, only fees whose own CaseChargeID matches the first charge
            ' are shown, and the other charges are ignored.
            loCaseFees.AddRange(loCase.CaseFees.Where(Function(x) x.CaseChargeID = SentenceStatusControl.CaseCharges(0).CaseChargeID).OrderBy(Function(y) y.CaseFeeID))
        End If
        ' The list is created with New above, so in practice this returns only when no fee
        ' matched.
        If loCaseFees Is Nothing OrElse loCaseFees.Count <= 0 Then Return

        For Each loCaseFee As cCaseFee In loCaseFees
            ' Rows.Add appends after the fixed row. UserData must be set before the refresh
            ' because the refresh reads the fee back from it.
            Dim loRow As Row = fgSentencingFees.Rows.Add
            loRow.UserData = loCaseFee
            RefreshSentencingFeeGridRow(loRow.Index)
        Next
    End Sub

    ''' <summary>
    ''' Detaches every fee, including any on the fixed row, and then cuts the grid back to its
    ''' single header row. Later refreshes therefore cannot find a stale fee.
    ''' </summary>
    Private Sub ClearSentencingCaseFeesGrid()
        Dim i As Integer

        'Remove userdata
        For i = 0 To fgSentencingFees.Rows.Count - 1
            fgSentencingFees.Rows(i).UserData = Nothing
        Next

        'Clear the grid
        fgSentencingFees.Rows.Count = 1
    End Sub
#End Region

    ''' <summary>
    ''' On the first call with cases, creates the dockets control, docks it, gives it the cases,
    ''' adds it to the panel and sets docketsSet so the reload branch is skipped. Later calls pass
    ''' the pending ForceReloadDockets request and then clear it, so each request applies once.
    ''' ClearAdd runs on every call.
    ''' </summary>
    Private Sub PopulateDocketsState(ByVal cases As List(Of cCase), ByRef docketsSet As Boolean)
        If cases Is Nothing Then
        Else
            If _ucDockets Is Nothing Then
                _ucDockets = New ucDockets(AddressOf ShowDockLookups, CreateUpdateActionForAllTabs(Nothing, Nothing, DateTime.MinValue))
                _ucDockets.Dock = DockStyle.Fill
                _ucDockets.SelectedCases = cases
                DocketsPanel.Controls.Add(_ucDockets)
                docketsSet = True
            End If
        End If
        If Not docketsSet Then
            ' ForceReload is assigned before SelectedCases is handed over.
            _ucDockets.ForceReload = ForceReloadDockets
            _ucDockets.SelectedCases = cases
            ForceReloadDockets = False
        End If
        _ucDockets.ClearAdd()
    End Sub

    ''' <summary>
    ''' Same pattern as the docket routine, keyed on the first selected case. FirstOrDefault passes
    ''' Nothing to the constructor when AllEvents is empty.
    ''' </summary>
    Private Sub PopulateMotionsState(ByVal firstCase As cCase, ByRef motionsset As Boolean)
        If firstCase Is Nothing Then
        Else
            If _ucMotions Is Nothing Then
                _ucMotions = New ucMotions(CourtDocketManager.AllEvents.FirstOrDefault, CreateUpdateActionForAllTabs(Nothing, Nothing, DateTime.MinValue))
                _ucMotions.Dock = DockStyle.Fill
                _ucMotions.MainCase = firstCase
                MotionsPanel.Controls.Add(_ucMotions)
                motionsset = True
            End If
        End If
        If Not motionsset Then
            _ucMotions.ForceReload = ForceReloadMotions
            _ucMotions.MainCase = firstCase
            ForceReloadMotions = False
        End If
    End Sub

    ''' <summary>
    ''' Same create-once or reload pattern as the motions routine, for compliances.
    ''' </summary>
    Private Sub PopulateCompliancesState(ByVal firstCase As cCase, ByRef compsset As Boolean)
        If firstCase Is Nothing Then
        Else
            If _ucCompliances Is Nothing Then
                _ucCompliances = New ucCompliances(CreateUpdateActionForAllTabs(Nothing, Nothing, DateTime.MinValue))
                _ucCompliances.Dock = DockStyle.Fill
                _ucCompliances.MainCase = firstCase
                CompliancesPanel.Controls.Add(_ucCompliances)
                compsset = True
            End If
        End If
        If Not compsset Then
            _ucCompliances.ForceReload = ForceReloadCompliances
            _ucCompliances.MainCase = firstCase
            ForceReloadCompliances = False
        End If
    End Sub

    ''' <summary>
    ''' Cases is replaced on every call. AllCases is filled from _caseList only while it is empty,
    ''' and ToList stores a separate list, so later changes to _caseList do not reach it.
    ''' </summary>
    Private Sub PopulateCourtAppearance(ByVal selectedCases As List(Of cCase))
        _ucCourtAppearance.Cases = selectedCases
        If (_ucCourtAppearance.AllCases Is Nothing OrElse _ucCourtAppearance.AllCases.Count = 0) Then
            _ucCourtAppearance.AllCases = _caseList.ToList
        End If
    End Sub

    Private Sub PopulateProcessActions(ByVal selectedCases As List(Of cCase))
        _ucProcessActions.Cases = selectedCases
    End Sub

    Private Sub PopulateEvents(ByVal selectedCases As List(Of cCase))
        _ucEvents.Cases = selectedCases
    End Sub

    Private Sub PopulateProsecutorPhase(ByVal selectedCases As List(Of cCase))
        ' Returns without touching the prosecutor phase control when _ucCaseInfo has not been
        ' created.
        If _ucCaseInfo Is Nothing Then Return
        _ucProsecutorPhase.Cases = selectedCases
    End Sub

    ''' <summary>
    ''' Makes sure the selected charge's parent case is in the working list, then refreshes each
    ''' case. The Count results are thrown away; the calls only enumerate each child collection
    ''' after Refresh.
    ''' </summary>
    Private Sub RefreshSelectedCases()


        Dim selectedCases As List(Of cCase) = _ucCaseInfo.SelectedCases
        Dim selectedCharge As cCaseCharge = GetSelectedCharge()
        ' The empty branches cover three cases where nothing is added: no charge, a charge with no
        ' parent case, or a parent already present by CaseID.
        If selectedCharge Is Nothing Then
        ElseIf selectedCharge.ParentCase Is Nothing Then
        ElseIf selectedCases.Any(Function(c As cCase) c.CaseID = selectedCharge.ParentCase.CaseID) Then
        Else
            selectedCases.Add(selectedCharge.ParentCase)
        End If

        For Each loCase As cCase In selectedCases
            loCase.Refresh()

            Dim itemCount As Integer
            itemCount = loCase.CaseDockets.Count()
            itemCount = loCase.CaseFees.Count()
            itemCount = loCase.CaseCharges.Count()
            itemCount = loCase.CaseProcessActions.Count
        Next
    End Sub

    Private Sub SetLocationLabelText()
        ' Rows.Count minus one leaves out the header row. For example, with 5 rows and the cursor
        ' on row 2 the caption reads "2 of 4".
        utmMain.Tools("Location").SharedProps.Caption = _ucCaseInfo.fgCaseInfo.Row.ToString() & " of " & (_ucCaseInfo.fgCaseInfo.Rows.Count - 1).ToString()
    End Sub

    ''' <summary>
    ''' PopulateState in most cases below this is passed the currently selected charge record.  This
    ''' charge record is a parent (not associated with a case) record.
    ''' </summary>
    ''' <param name="forceReload">This keeps the UI from setting focus to the location field.</param>
    Private Sub PopulateState(Optional forceReload As Boolean = False)
        ' Nothing is populated in the designer.
        If Me.DesignMode Then Return
        ' Invoke runs the delegate synchronously on the UI thread, and this call returns once it
        ' finishes.
        If InvokeRequired Then
            Me.Invoke(_delPopulateStateAsync)
            Return
        End If

        ' Main state is set outside the _loading guard, so its control updates may still cascade.
        PopulateMainState()

        Dim charge As cCaseCharge = GetSelectedCharge()
        ' Finally resets _loading even when a populate routine throws; otherwise later change
        ' events would stay suppressed.
        Try
            'this is used to keep controls from cascading updates
            _loading = True

            Dim firstCase As cCase = GetSelectedCase()
            Dim dockets As Boolean = False
            Dim motions As Boolean = False
            Dim comps As Boolean = False

            Dim selectedCases As List(Of cCase) = _ucCaseInfo.SelectedCases

            'Now populate the "details" tab stuff
            PopulateDetailState(charge, firstCase, selectedCases, forceReload)

        Finally
            _loading = False
        End Try
    End Sub

    Private Sub PopulateMainState()
        ' The fee filter goes back to "ALL" on every population. The backing field is written
        ' here, and the filter is then read back through the property.
        _selectedChargeFilterForFees = "ALL"
        If _ucCaseFees IsNot Nothing Then
            _ucCaseFees.SetFilterByCharge(SelectedChargeFilterForFees)
        End If
        UpdateDefendantMenu()
        LoadAvailableForms()
        CheckToShowCaseListTools()
        Dim selectedCase As cCase = GetSelectedCase()
        If selectedCase IsNot Nothing Then
            ' The counts are thrown away; they only touch the docket and fee collections.
            Dim itemCount As Integer
            itemCount = selectedCase.CaseDockets.Count()
            itemCount = selectedCase.CaseFees.Count()
            ' For example, a court type code of "XYZ" gives the caption "XYZ TEMPLATES".
            btnApplyCourtTypeTemplate.Text = String.Format("{0} TEMPLATES", selectedCase.CourtTypeCode)
        End If
        ' This runs even when no case is selected, and Nothing is then passed in.
        DisplayButtonsPerIcpPresentation(selectedCase)
        SetLocationLabelText()

    End Sub

    Private Sub PopulateDetailState(charge As cCaseCharge, firstCase As cCase, selectedCases As List(Of cCase), Optional forceReload As Boolean = False)

        ' Only the "details" top tab is populated, compared without regard to case. Switching to
        ' that tab needs another call to fill it.
        If Not String.Equals(utcMain.ActiveTab.Key, "details", StringComparison.CurrentCultureIgnoreCase) Then Return
        If utc.SelectedTab Is Nothing Then Return

        Dim showdockets As Boolean = False
        Dim showMotions As Boolean = False
        Dim showCompliances As Boolean = False

        ' The key is lowercased to match the lowercase literals below; a key that matches none of
        ' them does nothing.
        Dim currentDetailTab As String = utc.ActiveTab.Key.ToLower()
        Select Case currentDetailTab
            Case "sentencing"
                PopulateSentencingState(charge, forceReload)
            Case "dockets"
                PopulateDocketsState(selectedCases, showdockets)
            Case "motions"
                PopulateMotionsState(firstCase, showMotions)
            Case "compliances"
                PopulateCompliancesState(firstCase, showCompliances)
            Case "courtappearance"
                PopulateCourtAppearance(selectedCases)
            Case "processactions"
                PopulateProcessActions(selectedCases)
            Case "events"
                PopulateEvents(selectedCases)
            Case "prosecutorphase"
                ' The current charge is set before the cases are assigned.
                _ucProsecutorPhase.SetCurrentCharge(charge)
                PopulateProsecutorPhase(selectedCases)
            Case "fees"
                Dim selectedCase As cCase = GetSelectedCase()
                If selectedCase IsNot Nothing Then
                    ' The fees control gets the selected case's fee collection, or Nothing when no
                    ' case is selected.
                    ucCaseFees.CaseFees = selectedCase.CaseFees
                Else
                    If ucCaseFees IsNot Nothing Then
                        ucCaseFees.CaseFees = Nothing
                    End If
                End If
                Populate_btnFilterByCharge()
            Case "forms"
                ShowPrintFormsOnFormsTab()
            Case "munisentencing"
                ' Charges are sorted by case number and then by prosecutor sequence number within
                ' each case.
                MuniSentencingControl.Charges = _ucCaseInfo.SelectedCharges.OrderBy(Function(x) x.CaseNumber).ThenBy(Function(x) x.ProsecutorSequenceNumber).ToList
            Case "summary"
                LoadSummaryForCharges()
        End Select
    End Sub

#Region " Sentencing Utility "

    ''' <summary>
    ''' Switches every sentencing input panel, the status panel and the fee panel together.
    ''' </summary>
    Private Sub EnableDisableSentencing(enable As Boolean)
        Panel15.Enabled = enable
        Panel18.Enabled = enable
        Probation.Enabled = enable
        ConfinementMax.Enabled = enable
        ConfinementMin.Enabled = enable
        Suspended.Enabled = enable
        CreditTimeServed.Enabled = enable
        DrugTerm.Enabled = enable
        DLSuspension.Enabled = enable
        DLRestriction.Enabled = enable
        CommunityControl.Enabled = enable
        pnlCommunityService.Enabled = enable
        pnlProvisionsNotes.Enabled = enable
        PanelSentenceStatus.Enabled = enable
        pnlSentencingFees.Enabled = enable
    End Sub

    ''' <summary>
    ''' Each sentencing tab gets its completion state from its panel. Community Service is judged
    ''' from the county lookup and the number control instead, and COSTS AND FINES is passed with no
    ''' control at all.
    ''' </summary>
    Private Sub UpdateTabCompletionStatus()
        UpdateTabSentencingText(utcSentencing.Tabs.Item("Probation"), GetProbation())
        UpdateTabSentencingText(utcSentencing.Tabs.Item("Confinement (Max)"), GetConfinementMax())
        UpdateTabSentencingText(utcSentencing.Tabs.Item("Confinement (Min)"), GetConfinementMin())
        UpdateTabSentencingText(utcSentencing.Tabs.Item("Suspended"), GetSuspended())
        UpdateTabSentencingText(utcSentencing.Tabs.Item("Credit Time Served"), GetCreditTimeServed())
        UpdateTabSentencingText(utcSentencing.Tabs.Item("Drug Term"), GetDrugTerm())
        UpdateTabSentencingText(utcSentencing.Tabs.Item("Community Control"), GetCommunityControl())
        UpdateTabSentencingText(utcSentencing.Tabs.Item("DL Suspension"), GetDLSuspension())
        UpdateTabSentencingText(utcSentencing.Tabs.Item("DL Restriction"), GetDLRestriction())
        UpdateTabSentencingText(utcSentencing.Tabs.Item("Community Service"), lkpCountyOfSupervision, UcNumCommunityService)
        UpdateTabSentencingText(utcSentencing.Tabs.Item("COSTS AND FINES"))

        Dim loTab As Infragistics.Win.UltraWinTabControl.UltraTab = Nothing
        loTab = utcSentencing.Tabs.Item("Provisions")

        ' Or evaluates all three tests. A single provision, a special provision or any note text
        ' is enough to show the check image.
        If lkpProvisions.SelectedItems.Count > 0 Or lkpSpecialProvisions.SelectedItems.Count > 0 Or txtNotes.Text.Length > 0 Then
            loTab.Appearance.Image = My.Resources.Check2_24
            loTab.ActiveAppearance.Image = My.Resources.Check2_24
        Else
            loTab.Appearance.Image = Nothing
            loTab.ActiveAppearance.Image = Nothing
        End If

    End Sub

    Private Function GetProbation() As ucSentencingPanel_Button
        ' Controls.Find searches the whole control tree by name, and (0) throws when nothing is
        ' found. The returned Control is converted to the panel type without an explicit cast.
        Return utcSentencing.Controls.Find("Probation", True)(0)
    End Function

    Private Function GetConfinementMax() As ucSentencingPanel_Button
        Return utcSentencing.Controls.Find("ConfinementMax", True)(0)
    End Function

    Private Function GetConfinementMin() As ucSentencingPanel_Button
        Return utcSentencing.Controls.Find("ConfinementMin", True)(0)
    End Function

    Private Function GetSuspended() As ucSentencingPanel_Button
        Return utcSentencing.Controls.Find("Suspended", True)(0)
    End Function

    Private Function GetCreditTimeServed() As ucSentencingPanel_Button
        Return utcSentencing.Controls.Find("CreditTimeServed", True)(0)
    End Function

    Private Function GetDrugTerm() As ucSentencingPanel_Button
        Return utcSentencing.Controls.Find("DrugTerm", True)(0)
    End Function

    Private Function GetCommunityControl() As ucSentencingPanel_Button
        Return utcSentencing.Controls.Find("CommunityControl", True)(0)
    End Function

    Private Function GetDLSuspension() As ucSentencingPanel_Button
        Return utcSentencing.Controls.Find("DLSuspension", True)(0)
    End Function

    Private Function GetDLRestriction() As ucSentencingPanel_Button
        Return utcSentencing.Controls.Find("DLRestriction", True)(0)
    End Function


    ''' <summary>
    ''' Looks up the fee panel by name and converts it to the sentencing panel button type.
    ''' </summary>
    Private Function GetFees() As ucSentencingPanel_Button
        Return utcSentencing.Controls.Find("pnlSentencingFees", True)(0)
    End Function

    Private Function GetUcNumberPad1() As Touch.ucNumberPad
        Return utcSentencing.Controls.Find("UcNumberPad1", True)(0)
    End Function

    Private Function GetSentenceNotesControl() As TextBox
        Return utcSentencing.Controls.Find("txtNotes", True)(0)
    End Function

    Private Function GetAppealBondAmountControl() As TextBox
        Return utcSentencing.Controls.Find("txtAppealBondAmount", True)(0)
    End Function

    ''' <summary>
    ''' Searches only the direct children of the first control on page tabIndex of the tab control
    ''' hosted in sentencing tab 8. It returns Nothing when no name matches.
    ''' </summary>
    Private Function GetLookupPanel(tabIndex As Integer, panelName As String) As Touch.LookupPanel

        For Each ct As Control In utcSentencing.Tabs(8).TabControl.Controls(tabIndex).Controls(0).Controls
            If ct.Name = panelName Then
                Return CType(ct, Touch.LookupPanel)
            End If
        Next

        Return Nothing
    End Function

    Private Function GetlkpSentenceNotes() As Touch.LookupPanel
        ' The three lookup helpers below all search page 11.
        Return GetLookupPanel(11, "lkpSentenceNotes")
    End Function

    Private Function GetlkpSpecialProvisions() As Touch.LookupPanel
        Return GetLookupPanel(11, "lkpSpecialProvisions")
    End Function

    Private Function GetlkpProvisions() As Touch.LookupPanel
        Return GetLookupPanel(11, "lkpProvisions")
    End Function
#End Region

    ''' <summary>
    ''' These handlers re-raise child control events as events of the form, so subscribers only need
    ''' to attach to frmMain.
    ''' </summary>
    Private Sub HandleShowAddCaseEvent(currentCase As cCase)
        RaiseEvent ShowAddCaseEvent(currentCase)
    End Sub

    Private Sub HandleShowAddPostBondEvent(currentCase As cCase, caseBond As cCaseBond)
        RaiseEvent ShowAddPostBondEvent(currentCase, caseBond)
    End Sub

    Private Sub HandlePayEstreatureEvent(caseBond As cCaseBond)
        RaiseEvent PayEstreature(caseBond)
    End Sub

    Private Sub HandleReleaseBondEvent(caseBond As cCaseBond, bondAction As cBondAction)
        RaiseEvent ReleaseBond(caseBond, bondAction)
    End Sub

    Private Sub HandleMotionBondEvent(caseBond As cCaseBond)
        RaiseEvent MotionBond(caseBond)
    End Sub

    ''' <summary>
    ''' ext is ByRef, so a value a subscriber sets travels back through RaiseEvent to whoever raised
    ''' it.
    ''' </summary>
    Private Sub HandleOverrideEvent(ByRef ext As Boolean, item As SharedRemoting.FENRIZABaseClassItem, str As String)
        RaiseEvent Override(ext, item, str)
    End Sub

    ''' <summary>
    ''' actionTaken is ByRef, so a subscriber can supply the release action back to the raising
    ''' control.
    ''' </summary>
    Private Sub HandleSelectReleaseEvent(ByRef actionTaken As cCaseBondActionTaken, caseBond As cCaseBond)
        RaiseEvent SelectRelease(actionTaken, caseBond)
    End Sub

    Private Sub HandleShowAddSpecialCaseEvent(currentCase As cCase)
        RaiseEvent ShowAddSpecialCaseEvent(currentCase)
    End Sub

    Private Sub HandleShowProcessAction(currentCase As cCase, processActionID As Integer, processActionTypeID As Integer)
        RaiseEvent ShowProcessAction(currentCase, processActionID, processActionTypeID)
    End Sub

End Class
