' Event handlers for the main case form. Button and grid events on the selected case and its
' charges either raise form events (waive fees, liens, recommendation) for a listener to handle,
' or edit cCaseCharge and cCaseBond objects directly and save them at once. Many handlers start
' from GetSelectedCase, GetSelectedCharge or GetSelectedChargesFromChargeSelection and return
' quietly when nothing is selected. Form state ties them together: _copyCharge carries a charge
' from Copy to Paste, a grid click sets _selectedCharge before the bond editors read it, and
' _loading blocks statute updates. After changes, PopulateState, DoSelectionChanged or
' PopulateChargesList refresh the display.
#Region " Imports "

Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports C1.Win.C1FlexGrid
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinToolbars
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.CourtControls.Touch
Imports FENRIZA.DradaNo
Imports FENRIZA.SharedRemoting


Imports CourtConstants
Imports CourtDataLayer
Imports FENRIZALib
Imports PTGCSLib

#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Event Handlers "

    ''' <summary>
    ''' Shared by both waive-fee buttons. It raises ShowManageWaives with the selected case and the
    ''' chosen case fee ID. Because RaiseEvent runs its handlers synchronously, PopulateState(False)
    ''' runs after the listener returns. Nothing happens when no case is selected.
    ''' </summary>
    Private Sub DisplayWaiveFeesManager(pCaseFeeId As Integer)
        Dim cas = GetSelectedCase()
        If cas Is Nothing Then
            Return
        End If

        RaiseEvent ShowManageWaives(cas, pCaseFeeId)

        PopulateState(False)

    End Sub

    Private Sub WaiveFeesButton_Click(sender As System.Object, e As System.EventArgs) Handles WaiveFeesButton.Click
        ' The selected fee item is read as a cBaseLookup, and its ID is passed on as the case fee
        ' ID.
        If Not _ucCaseFees.SelectedItem Is Nothing Then

            DisplayWaiveFeesManager(CType(_ucCaseFees.SelectedItem, FENRIZA.Court.Business.cBaseLookup).ID)

        End If
    End Sub

    ''' <summary>
    ''' Handles the click event to bring up the Waive Fees screen when the SentencingWaiveFeesButton was pressed
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub SentencingWaiveFeesButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSentencingWaiveFees.Click
        ' Selection.r1 is the top row of the grid selection. The range check excludes fixed header
        ' rows and positions past the last row. The fee itself comes from the row's UserData, not
        ' from its cells.
        Dim crIdx As Integer = Me.fgSentencingFees.Selection.r1

        If crIdx >= Me.fgSentencingFees.Rows.Fixed AndAlso crIdx < Me.fgSentencingFees.Rows.Count Then
            Dim row = Me.fgSentencingFees.Rows(crIdx)

            If row IsNot Nothing AndAlso row.UserData IsNot Nothing Then
                Dim casefee = TryCast(row.UserData, cCaseFee)

                If casefee IsNot Nothing Then
                    DisplayWaiveFeesManager(casefee.CaseFeeID)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles both the details and sentencing Manage Liens buttons. The event is raised only when
    ''' a case is selected, and the form state is not repopulated afterwards.
    ''' </summary>
    Private Sub ManageLiensButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManageLiensButton.Click, btnSentencingManageLiens.Click
        Dim cas = GetSelectedCase()
        If cas IsNot Nothing Then RaiseEvent ShowManageLiens(cas)
    End Sub

    ''' <summary>
    ''' Shared by the details and sentencing Add Lien buttons, with the same selected-case guard as
    ''' Manage Liens.
    ''' </summary>
    Private Sub btnaddLien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddLien.Click, btnSentencingAddLien.Click
        Dim cas = GetSelectedCase()
        If cas IsNot Nothing Then RaiseEvent ShowAddLien(cas)
    End Sub

#Region " Sentencing Copy / Paste "

    ''' <summary>
    ''' Stores exactly one selected charge in _copyCharge as the source for a later paste. Zero or
    ''' several selected charges show a warning and keep any earlier copy.
    ''' </summary>
    Private Sub CopySentencingButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopySentencingButton.Click
        Dim charges As IEnumerable(Of cCaseCharge) = GetSelectedChargesFromChargeSelection()
        If (charges.Count <> 1) Then
            MessageBox.Show("Please select only one charge to copy.", "Copy Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        _copyCharge = charges.ElementAt(0)
    End Sub

    ''' <summary>
    ''' Copies the stored charge's sentencing onto every currently selected charge. Nothing happens
    ''' before Copy has stored a charge, or when no charge is selected. ForceReloadSentencing is set
    ''' before DoSelectionChanged so the sentencing view is reloaded from the updated charges.
    ''' </summary>
    Private Sub PasteSentencingButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PasteSentencingButton.Click
        Dim charges As IEnumerable(Of cCaseCharge) = GetSelectedChargesFromChargeSelection()

        If charges.Count > 0 AndAlso _copyCharge IsNot Nothing Then
            _copyCharge.CopySentencingToCharges(charges)
            ForceReloadSentencing = True
            DoSelectionChanged(False)
        End If
    End Sub

    ''' <summary>
    ''' Writes an edited cell back into the selected charge and saves it. The grid's current column
    ''' number decides which property is set.
    ''' </summary>
    Private Sub ChargesGrid_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles ChargesGrid.AfterEdit
        Dim amount As Decimal = 0D
        ' Rows at or below 0 carry no charge, so nothing is updated.
        If Me.ChargesGrid.Row <= 0 Then
            Return
        End If

        Dim selCharge As cCaseCharge = GetSelectedCharge()

        If selCharge Is Nothing Then Return

        Select Case Me.ChargesGrid.Col
            Case 8
                ' bond
                If Decimal.TryParse(Convert.ToString(Me.ChargesGrid.Rows(Me.ChargesGrid.Row)(8)), amount) Then
                    ' The parsed text is rounded to two decimals, e.g. 1250.456 becomes 1250.46.
                    ' Text that does not parse leaves the bond amount unchanged.
                    selCharge.SetBondAmount = Decimal.Round(amount, 2)
                End If
            Case 9
                ' amended bond
                If Decimal.TryParse(Convert.ToString(Me.ChargesGrid.Rows(Me.ChargesGrid.Row)(9)), amount) Then
                    selCharge.AmendedBondAmount = Decimal.Round(amount, 2)
                End If
            Case 12
                Dim chgPoints As Integer = 0

                ' Text that fails to parse leaves chgPoints at 0, which is accepted and stored. A
                ' negative entry such as -3 is rejected, and the cell is reset to the charge's
                ' current points.
                Integer.TryParse(FENRIZALib.Conversion.CStrFromObj(Me.ChargesGrid.Rows(Me.ChargesGrid.Row)(12)), chgPoints)

                If chgPoints >= 0 Then
                    selCharge.ChargePoints = chgPoints
                Else
                    Me.ChargesGrid.Rows(Me.ChargesGrid.Row)(12) = selCharge.ChargePoints
                End If
            Case 5
                ' The column's combo editor supplies the chosen cLookup. Its code goes to the
                ' level field for the charge phase I, P or C; any other phase sets no field. The
                ' cell is then set to the lookup code.
                Dim cboRowItem = TryCast(Me.ChargesGrid.Cols(e.Col).Editor, ComboBox)

                If cboRowItem IsNot Nothing Then
                    Dim lookup As cLookup = TryCast(cboRowItem.SelectedItem, cLookup)

                    If lookup IsNot Nothing Then
                        Select Case selCharge.ChargePhase
                            Case "I"
                                selCharge.InitialChargeLevel = lookup.Code
                            Case "P"
                                selCharge.ProsecutorChargeLevel = lookup.Code
                            Case "C"
                                selCharge.CourtChargeLevel = lookup.Code
                        End Select

                        Me.ChargesGrid.Rows(Me.ChargesGrid.Row)(e.Col) = lookup.Code
                    End If

                End If
            Case 6
                ' Works like the level column, but writes the degree field for the charge's phase.
                Dim cboRowItem = TryCast(Me.ChargesGrid.Cols(e.Col).Editor, ComboBox)

                If cboRowItem IsNot Nothing Then
                    Dim lookup As cLookup = TryCast(cboRowItem.SelectedItem, cLookup)

                    If lookup IsNot Nothing Then

                        Select Case selCharge.ChargePhase
                            Case "I"
                                selCharge.InitialChargeDegree = lookup.Code
                            Case "P"
                                selCharge.ProsecutorChargeDegree = lookup.Code
                            Case "C"
                                selCharge.CourtChargeDegree = lookup.Code
                        End Select

                        Me.ChargesGrid.Rows(Me.ChargesGrid.Row)(e.Col) = lookup.Code
                    End If

                End If
        End Select

        ' Reached for every edited column, including ones not handled above, so the charge is
        ' saved even when no property changed.
        selCharge.Save()

    End Sub

    ''' <summary>
    ''' Any click on a data row sets _selectedCharge to that row's charge, or to Nothing if the row
    ''' is not bound to a cCaseCharge. EditBondAmount and AmountChange read it later. Clicks outside
    ''' the data rows leave _selectedCharge unchanged.
    ''' </summary>
    Private Sub fgCharges_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ChargesGrid.MouseClick
        Dim hitInfo As HitTestInfo = Me.ChargesGrid.HitTest(New System.Drawing.Point(e.X, e.Y))

        If hitInfo.Row >= Me.ChargesGrid.Rows.Fixed AndAlso hitInfo.Row < Me.ChargesGrid.Rows.Count Then
            Dim charge As cCaseCharge = TryCast(Me.ChargesGrid.Rows(hitInfo.Row).DataSource, cCaseCharge)
            _selectedCharge = charge

            If charge IsNot Nothing AndAlso charge.CaseBond IsNot Nothing Then
                ' Column 11 opens the bond type picker and refreshes that row's BondType cell.
                ' Column 10 opens the calculator for the bond amount. Both require the charge to
                ' have a CaseBond.
                Select Case hitInfo.Column
                    Case 11
                        EditCaseBondType(charge)
                        UpdateGridCell("BondType", charge, Me.ChargesGrid.Rows(hitInfo.Row))
                    Case 10
                        EditBondAmount()
                End Select
            End If
        End If
    End Sub

#End Region

#Region " Charge Statutes "

#Region " Update Charge Status "

    ''' <summary>
    ''' This function updates the chargeStatus of selected charge.
    ''' </summary>
    ''' <remarks>
    ''' -- Updates courtChargeStatus to either "A" or "S"
    ''' </remarks>
    Private Sub UpdateCourtChargeStatus()
        ' Skipped while _loading is set. Each selected charge is marked S when its court statute
        ' equals its initial statute, A otherwise, and is then saved individually.
        If _loading Then Return
        Dim selCharges As IEnumerable(Of cCaseCharge) =
                GetSelectedChargesFromChargeSelection()

        For Each charge As cCaseCharge In selCharges
            If charge.CourtStatuteID = charge.InitialStatuteID Then
                charge.CourtChargeStatus = "S"
            Else
                charge.CourtChargeStatus = "A"
            End If

            charge.Save()
        Next

        Dim selCharge As cCaseCharge = GetSelectedCharge()

    End Sub

#End Region

    ''' <summary>
    ''' Lets the user pick a court statute in the lookup form and assigns it to every selected
    ''' charge. The S/A status is decided against the new statute before it is stored.
    ''' UpdateCourtChargeStatus then recomputes the same status from the saved fields and saves each
    ''' charge again. A cancelled dialog, an ID of 0 or less, or an unknown statute changes nothing.
    ''' </summary>
    Private Sub btnStatute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim frm As frmLookup = StaticInfo.delInitLookupForm.Invoke("tblCaseCharge", "CourtStatuteID")
        Dim selStatuteId As Integer

        If frm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            selStatuteId = CInt(frm.SelectedValue)
            If selStatuteId > 0 Then
                Dim statute = CourtGlobals.Globals.Statutes.GetByStatuteID(selStatuteId)

                If statute IsNot Nothing Then
                    ' The _loading check comes after the dialog, so a pick made during loading is
                    ' dropped.
                    If _loading Then Return

                    For Each charge In GetSelectedChargesFromChargeSelection()
                        If selStatuteId = charge.InitialStatuteID Then
                            charge.CourtChargeStatus = "S"
                        Else
                            charge.CourtChargeStatus = "A"
                        End If

                        charge.CourtStatuteID = selStatuteId
                        charge.Save()
                    Next

                    UpdateCourtChargeStatus()
                End If
            End If
        End If

        frm.Dispose()

    End Sub

#Region " Recommendation "

    ''' <summary>
    ''' Opens the prosecutor recommendation for the current grid row. The click is ignored unless
    ''' the grid is live, the row is a data row, and the charge has both a current recommendation
    ''' and a parent case. PopulateState(False) runs after the listener returns.
    ''' </summary>
    Private Sub btnRecommendation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecommendation.Click
        If me.ChargesGrid.IsDisposed() OrElse me.ChargesGrid.Disposing() Then
            Return
        End If

        If me.ChargesGrid.Row < me.ChargesGrid.Rows.Fixed OrElse me.ChargesGrid.Row >= me.ChargesGrid.Rows.Count Then
            Return
        End If

        Dim charge As cCaseCharge = TryCast(Me.ChargesGrid.Rows(Me.ChargesGrid.Row).DataSource, cCaseCharge)

        If charge Is Nothing OrElse charge.CurrentProsecutorRecommendation Is Nothing OrElse charge.ParentCase Is Nothing Then
            Return
        End If

        RaiseEvent ShowRecommendation(charge, charge.ParentCase)

        PopulateState(False)

    End Sub

#End Region

    ''' <summary>
    ''' The apply-template handlers differ only in the flag they pass to ApplyTemplate: True from
    ''' the court-type button, False from both apply-all handlers.
    ''' </summary>
    Private Sub btnApplyTemplate_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnApplyCourtTypeTemplate.MouseClick
        ApplyTemplate(True)
    End Sub

    Private Sub btnApplyAllTemplate_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnApplyAllTemplate.MouseClick
        ApplyTemplate(False)
    End Sub

    Private Sub btnApplyTempAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ApplyTemplate(False)
    End Sub

#Region " Add New Charge around Statutes "

    ''' <summary>
    ''' Triggered by the Add button in the Statutes section of the
    '''   Event Sheet. Creates a new Charge record for the selected case and
    '''   assigns the Statute selected from the list of Statutes. If no
    '''   Statute is selected, no record is added.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub btnAddCharge_Click(sender As System.Object, e As System.EventArgs) Handles btnAddCharge.Click

        Dim charges As cCaseCharges = Nothing
        Dim courtTypeID As Integer = 0

        Dim pcase As cCase = GetSelectedCase()

        If pcase Is Nothing Then
            MessageBox.Show("Please select a case!", "No Case Selection", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        courtTypeID = pcase.CourtTypeID

        charges = pcase.CaseCharges
        Dim NewRec As cCaseCharge = Nothing

        ' The override check box bypasses the court-type statute filter in
        ' DisplayStatuteSelection. A result of 0 means the dialog was not confirmed, and no charge
        ' is created.
        Dim statuteId As Integer = DisplayStatuteSelection(pcase, Me.chkOverrideNewCharge.Checked, courtTypeID)
        If statuteId > 0 AndAlso Not charges Is Nothing Then
            NewRec = charges.CreateNew()
            charges = Nothing

            NewRec.ProsecutorStatuteID = statuteId

            ' The new charge's prosecutor status comes from the first ProsecutorChargeStatus
            ' lookup whose key is defaultfornew, compared case-insensitively. With no such lookup,
            ' the status stays as CreateNew left it.
            For Each lookup In CourtGlobals.Globals.Lookups.GetLookups("ProsecutorChargeStatus", "", "")
                If lookup.LookupKey.ToLower() = "defaultfornew" Then
                    NewRec.ProsecutorChargeStatus = lookup.Code
                    Exit For
                End If
            Next

            ' The record is added to the case's collection and the whole collection is saved. The
            ' charges grid is then rebuilt from the selected cases so the new row appears.
            pcase.CaseCharges.Add(NewRec)
            pcase.CaseCharges.Save()

            PopulateChargesList(_ucCaseInfo.SelectedCases, False)

        End If

        If Not NewRec Is Nothing Then
            ' Clears the current grid row, then scans all rows, fixed ones included, for the row
            ' bound to the new charge's ID and moves to it. If no row matches, the grid has no
            ' current row.
            Me.ChargesGrid.Row = -1

            Dim tempCharge As cCaseCharge = Nothing
            For j As Integer = 0 To me.ChargesGrid.Rows.Count - 1
                tempCharge = TryCast(me.ChargesGrid.Rows(j).DataSource, cCaseCharge)
                If tempCharge IsNot Nothing AndAlso tempCharge.ID = NewRec.ID Then
                    me.ChargesGrid.Row = j

                    Exit For
                End If
            Next
        End If

        NewRec = Nothing

    End Sub

    ''' <summary> Displays a list of all Statutes. </summary>
    ''' <param name="pcase">The case.</param>
    ''' <returns>int</returns>
    ''' <remarks></remarks>
    Private Function DisplayStatuteSelection(pcase As cCase, Optional overrideFilterStatutes As Boolean = False, Optional courtTypeID As Integer = 0) As Integer
        ' Returns the statute ID picked in the lookup dialog. It returns 0 when the dialog is not
        ' confirmed, or when there is neither a case nor a court type ID.
        Dim selStatuteId As Integer = 0

        If pcase Is Nothing AndAlso courtTypeID = 0 Then
            Return selStatuteId
        End If

        Try
            ' DoEvents lets the wait cursor appear before the lookup form loads. Finally clears
            ' the cursor even if building or showing the form throws.
            Application.UseWaitCursor = True
            Application.DoEvents()

            ' The filter matches statutes whose DefaultCourtTypeCode equals a court type code. The
            ' code comes from the passed court type ID when it is above 0, otherwise from the
            ' selected charge's parent case. If neither yields a code, Value stays unset.
            Dim filter As New FENRIZAFilterValue With {.ComparisonType = FENRIZALib.ComparisonTypes.Equal, .Field = "DefaultCourtTypeCode"}

            If courtTypeID > 0 Then
                Dim crtType = CourtGlobals.Globals.CourtTypes.GetByID(courtTypeID)

                If crtType IsNot Nothing Then
                    filter.Value = crtType.CourtType
                End If
            Else
                Dim selCharge As cCaseCharge = GetSelectedCharge()

                If selCharge IsNot Nothing AndAlso selCharge.ParentCase IsNot Nothing Then
                    filter.Value = selCharge.ParentCase.CourtTypeCode
                End If
            End If

            Using frm As frmLookup = StaticInfo.delInitLookupForm.Invoke("tblCaseCharge", "CourtStatuteID")
                AddHandler frm.Shown, AddressOf HandleFormShown

                ' The filter is applied only when the case's court type has FilterStatutes set and
                ' the caller has not asked to override it. Otherwise the form gets no filter.
                If pcase IsNot Nothing AndAlso pcase.CourtType IsNot Nothing AndAlso pcase.CourtType.FilterStatutes AndAlso Not _
                    overrideFilterStatutes Then
                    frm.FENRIZAFilter = filter
                End If

                If frm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    selStatuteId = CInt(frm.SelectedValue)
                End If

                ' The Shown handler is detached before the Using block disposes the form.
                RemoveHandler frm.Shown, AddressOf HandleFormShown

            End Using

            filter = Nothing

        Finally

            Application.UseWaitCursor = False
        End Try

        Return selStatuteId

    End Function

#End Region

#End Region

#Region " Switch Tabs on the left tab button clicks "

    ''' <summary>
    ''' One handler serves the twelve left-side buttons, and each button's Tag is used as the key of
    ''' the tab it opens. Highlighting compares Tag objects by reference, so the clicked button and
    ''' any other button sharing its Tag object are selected and the rest are cleared. A key with no
    ''' matching tab still updates the highlight.
    ''' </summary>
    Private Sub TabButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MotionsButton.Click, FeesButton.Click, DocketsButton.Click, SentencingButton.Click, CompliancesButton.Click, ProcessActionsButton.Click, EventsButton.Click, ProsecutorPhaseButton.Click, AppearanceButton.Click, FormsButton.Click, SummaryButton.Click, MuniSentencingButton.Click
        ' clear the selected state
        Dim button = TryCast(sender, LookupButton)

        If button Is Nothing OrElse button.Tag Is Nothing Then Return

        Dim key As String = Convert.ToString(button.Tag)

        For Each lbtn As LookupButton In New LookupButton() {Me.SentencingButton, Me.DocketsButton, Me.FeesButton, Me.MotionsButton, Me.CompliancesButton, Me.EventsButton, Me.ProcessActionsButton, Me.ProsecutorPhaseButton, Me.AppearanceButton, Me.FormsButton, Me.SummaryButton, Me.MuniSentencingButton}
            lbtn.Selected = (lbtn.Tag Is button.Tag)
        Next

        If Me.utc.Tabs.IndexOf(key) >= 0 Then
            Me.utc.Tabs(key).Selected = True
        End If

        ' Opening the sentencing tab also makes the probation conditions visible.
        If button.Name = "SentencingButton" Then
            GetProbation().ConditionsVisible = True
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Counts visible non-fixed rows. For example, one fixed row plus five data rows with two
    ''' hidden gives 3; a null grid gives 0.
    ''' </summary>
    Private Function GetVisibleRowCountForFg(ByVal fg As C1FlexGrid) As Integer
        Dim result As Integer = 0

        If fg Is Nothing Then
            Return result
        End If

        For Each r As C1.Win.C1FlexGrid.Row In fg.Rows
            If r.Index >= fg.Rows.Fixed Then
                If r.IsVisible Then
                    result += 1
                End If
            End If
        Next

        Return result
    End Function

    ''' <summary>
    ''' Ignored during preload. Entering Details moves the court appearance control into its panel,
    ''' prepares the current inner tab, saves the selected case and fires a full selection change.
    ''' Any other tab refreshes the case grid using the show-all-results toggle.
    ''' </summary>
    Private Sub MainTabChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles utcMain.ActiveTabChanged
        If Me._preLoad Then Return

        If Me.utcMain.ActiveTab.Key = "Details" Then
            ' adding it here instead of the managecaseinfo.aspx control
            Me.PanelCourtAppearance.Controls.Add(_ucCourtAppearance)
            HandleActiveTabChange(Me.utc.SelectedTab.Key)
            SaveSelectedCase()
            DoSelectionChanged(True)
        Else
            _ucCaseInfo.RefreshGridForCourtResultFilter(BtnShowAllResults.Checked)
        End If
    End Sub

#Region " Resize Events "

    ''' <summary>
    ''' Runs on every inner tab switch. ApplySentencing runs first, and tab index 2 starts the court
    ''' status resize timer once per pending resize flag. The selected case is then saved and the
    ''' new tab prepared. Every tab except sentencing then repopulates the state.
    ''' </summary>
    Private Sub utc_ActiveTabChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabControl.ActiveTabChangedEventArgs) Handles utc.ActiveTabChanged
        ApplySentencing()

        Select Case e.Tab.Index
            Case 2
                If _courtStatusPanelNeedsToResize Then
                    Me.tmrCourtStatusResizeTimer.Enabled = True
                    _courtStatusPanelNeedsToResize = False
                End If
        End Select

        SaveSelectedCase()
        HandleActiveTabChange(e.Tab.Key)

        If Not String.Equals(e.Tab.Key.ToLower(), "sentencing") Then PopulateState(False)
    End Sub

    ''' <summary>
    ''' The dockets display and compliance editors are set up again each time their tab becomes
    ''' active; other keys do nothing.
    ''' </summary>
    Private Sub HandleActiveTabChange(key As String)
        Select Case key
            Case "Dockets"
                _ucDockets.SetupDisplay()
            Case "Compliances"
                _ucCompliances.SetupEditors()
        End Select

    End Sub

    Private Sub frmMain_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
    End Sub

    Private Sub tmrCourtStatusResizeTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCourtStatusResizeTimer.Tick
        ' The timer is switched off on its first tick, so each enable produces exactly one tick.
        Me.tmrCourtStatusResizeTimer.Enabled = False
    End Sub

#End Region

#Region " Amount Changing "

    ''' <summary>
    ''' Opens a centred calculator whose number pad allows negative values. While the dialog is
    ''' open, each TermChanged from the pad writes straight to the bond through AmountChange. The
    ''' handler is removed before the calculator is disposed.
    ''' </summary>
    Private Sub EditBondAmount()
        If (_selectedCharge.CaseBond IsNot Nothing) Then
            Using frmcalc As New frmCalculator()
                frmcalc.StartPosition = FormStartPosition.CenterScreen
                frmcalc.NumPad.DisplayMode = ucNumberPad.NumberPadDisplayMode.WithNegativeMinus
                AddHandler frmcalc.NumPad.TermChanged, AddressOf AmountChange
                frmcalc.ShowDialog()
                RemoveHandler frmcalc.NumPad.TermChanged, AddressOf AmountChange
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Each term change stores the pad's CourtCosts as the bond amount and saves immediately, so
    ''' intermediate values are saved as they are typed. RefreshRelatedCaseBonds is then called with
    ''' the bond, and Invalidate plus Update repaint the grid at once.
    ''' </summary>
    Private Sub AmountChange(sender As Object, e As System.EventArgs)
        Dim numPad = CType(sender, ucNumberPad)
        If (_selectedCharge IsNot Nothing) AndAlso (_selectedCharge.CaseBond IsNot Nothing) Then
            _selectedCharge.CaseBond.BondAmount = numPad.CourtCosts
            _selectedCharge.CaseBond.Save()
            RefreshRelatedCaseBonds(_selectedCharge.CaseBond)
            Me.ChargesGrid.Invalidate()
            Me.ChargesGrid.Update()
        End If
    End Sub

#End Region
#Region " Editing Bond Type "

    ''' <summary>
    ''' Offers the global bond types as a pick list, with the bond's current type preselected, and
    ''' writes back the single chosen type. Choosing none or several clears the bond's type. Either
    ''' way the bond is saved and the grid repainted; a charge without a bond exits before any of
    ''' this.
    ''' </summary>
    Private Sub EditCaseBondType(charge As cCaseCharge)
        Dim bond As cCaseBond = charge.CaseBond
        If bond Is Nothing Then
            Exit Sub
        End If
        Dim bondTypeLookups As cLookups = Nothing
        Dim bondTypeList = CourtGlobals.Globals.BondTypes
        bondTypeLookups = ucProcessAction_Touch.CreateLookups(bondTypeList.Select(Function(y) y.ToBaseItem()).ToList(), "BondTypeCode", "Description")


        Dim lookupItem As cLookup = Nothing
        Dim lookups = New List(Of cLookup)()
        If bond.BondType IsNot Nothing Then
            ' The current type is preselected only when its code appears among the global bond
            ' types.
            If (bondTypeLookups.FirstOrDefault(Function(x)
                                            Return x.Code = bond.BondType.Code
                                        End Function)) IsNot Nothing Then
                lookups.Add(bondTypeLookups.FirstOrDefault(Function(x)
                                                        Return x.Code = bond.BondType.Code
                                                    End Function))
            End If
        End If

        lookups = PopLookups("Bond Types", bondTypeLookups, lookups, False)

        If lookups.Count = 1 Then
            bond.BondType = CourtGlobals.Globals.BondTypes.FirstOrDefault(Function(y)
                                                                              Return y.Code = lookups(0).Code
                                                                          End Function)
        Else
            bond.BondType = Nothing
        End If
        bond.Save()
        RefreshRelatedCaseBonds(bond)
        Me.ChargesGrid.Invalidate()
        Me.ChargesGrid.Update()
        bondTypeLookups.Dispose()
        lookups.Clear()
    End Sub


    ''' <summary>
    ''' show popup here to select bond info
    ''' </summary>
    ''' <param name="bonds"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SelectCaseBond(bonds As IEnumerable(Of cCaseBond)) As cCaseBond
        ' Lists the given bonds by ID, showing bond number and type description, prefixes the
        ' first entry with (*), and returns the bond the user picks. Nothing is preselected, and
        ' anything other than exactly one pick returns Nothing.
        Dim caseBond As cCaseBond = Nothing
        Dim lookups As cLookups = Nothing
        lookups = ucProcessAction_Touch.CreateLookups(bonds.Select(Function(y) y.ToBaseItem()).ToList, "CaseBondID", "BondNumber|BondTypeDescription")

        Dim lookupItem As cLookup = Nothing
        Dim lookuplist As List(Of cLookup) = New List(Of cLookup)()
        lookups.FirstOrDefault().Description = "(*) " & lookups.FirstOrDefault().Description
        lookuplist = PopLookups("Bonds", lookups, lookuplist, False)
        If (lookuplist.Count() = 1) Then
            caseBond = bonds.FirstOrDefault(Function(w) w.ID = lookuplist(0).ID)
        End If
        lookups.Dispose()
        lookuplist.Clear()
        Return caseBond
    End Function

#End Region

#End Region
End Class
