' Runs the sentencing and fees tabs of the main form. It builds quick docket buttons from a
' comma-separated settings string and turns their clicks into dockets on the selected case. It
' opens lookup, calendar, numeric and waive dialogs to edit charges and case fees, and it relays
' events from the sentencing control out through this form's own events. The fee charge filter
' keeps its state in _selectedChargeFilterForFees; assigning SelectedChargeFilterForFees refreshes
' the filter button and refilters the fees control. After each fee edit from the fgSentencingFees
' grid, the grid row, the total balance label and the COSTS AND FINES tab text are refreshed, in
' that order.
Imports System.Data.OleDb
Imports System.Linq
Imports FENRIZA.Core
Imports FENRIZA.Core.UserControls
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls.Touch
Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinTabControl
Imports C1.Win.C1FlexGrid
Imports FENRIZA.DradaNo
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.SharedRemoting
Imports CourtConstants

Imports PTGCSLib
Imports FENRIZA.CourtBusinessImport
Imports FENRIZA.Court.Constants
Imports FENRIZALib

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "GUI Generated"

#End Region

#Region "Events"


    ''' <summary>
    ''' These events are raised only by the _munisentencing relay handlers below, so outside
    ''' listeners can answer requests from the sentencing control.
    ''' </summary>
    Public Shadows Event ShowDocketImages As ShowDocketImagesEventHandler
    Public Shadows Event ShowRecommendation As ShowRecommendationEventHandler
    Public Shadows Event ShowSearchCase As ShowSearchCaseEventHandler
    Public Shadows Event SupplyGenericForm As SupplyGenericFormEventHandler

#End Region

#Region "Tab Controls"


#Region "Tab Sentencing"


    ''' <summary>
    ''' Fills DocketButton1 to DocketButton5 from ICPQuickDocketCodes, one comma-separated entry per
    ''' button, each entry shaped as code or code|hearing. For example, "FEE1|case,FEE2" labels
    ''' button 1 FEE1 with Tag "FEE1|case" and button 2 FEE2 with Tag "FEE2", and hides buttons 3 to
    ''' 5.
    ''' </summary>
    Private Sub SetupFeesQuickDocketButtons()
        Dim arrQuickButtonCodes() As String
        arrQuickButtonCodes = DirectCast(CourtGlobals.Globals.Settings, Business.cBaseSettings) _
                                .ICPQuickDocketCodes.Split(",".ToCharArray())
        Dim kTextFormat As String = "{0}"

        Dim strCodeInfo As String = String.Empty
        Dim arrCodeInfo() As String = Nothing
        Dim strCode As String = String.Empty
        Dim strHearing As String = String.Empty

        Dim btn As FENRIZA.Court.CourtControls.Touch.GlassButton = Nothing
        Dim buttonsUsed As Boolean = False

        ' x runs from 0 to 4 to cover button numbers 1 to 5. A button missing from the panel is
        ' skipped and never hidden.
        For x = 0 To 4

            btn = GetButton(x + 1)
            If btn Is Nothing Then Continue For
            ' When the setting has fewer entries than there are buttons, the extra buttons are
            ' hidden.
            If arrQuickButtonCodes.Length < (x + 1) Then
                btn.Visible = False
                Continue For
            End If

            strCodeInfo = arrQuickButtonCodes(x).Trim()
            If strCodeInfo.Length > 0 Then
                arrCodeInfo = strCodeInfo.Split("|".ToCharArray())
                ' Only the code part is validated here. The hearing part stays inside the Tag so
                ' the click handler can split it again.
                strCode = arrCodeInfo(0).Trim()

                ' Do not allow invalidated Docket Codes
                If CourtGlobals.Globals.DocketCodes.GetByDocketCode(strCode) IsNot Nothing Then

                    btn.Text = String.Format(kTextFormat, strCode.ToUpper())
                    ' The Tag keeps the whole trimmed entry, not just the code, because
                    ' HandleDocketButtonClicked reads the hearing part from it.
                    btn.Tag = strCodeInfo
                    AddHandler btn.MouseClick, AddressOf HandleDocketButtonClicked
                    buttonsUsed = True
                Else
                    btn.Visible = False
                End If

                Array.Clear(arrCodeInfo, 0, arrCodeInfo.Length)
                Array.Resize(arrCodeInfo, 0)
                arrCodeInfo = Nothing
            Else
                btn.Visible = False
            End If
        Next

        ' When no entry produced a usable button, the toolbar shrinks to 60 and the quick docket
        ' label is hidden.
        If Not buttonsUsed Then
            pnlFeesToolBar.Height = 60
            lblQuickDockets.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Finds the button by its name "DocketButtonN" in pnlFeesToolBar. It returns Nothing when no
    ''' control has that name or when the control is not a GlassButton.
    ''' </summary>
    Private Function GetButton(ByVal n As Integer) As FENRIZA.Court.CourtControls.Touch.GlassButton
        Dim btn As FENRIZA.Court.CourtControls.Touch.GlassButton = Nothing
        Dim buttonName As String = String.Format("DocketButton{0}", n)
        If Me.pnlFeesToolBar.Controls.ContainsKey(buttonName) Then
            btn = TryCast(Me.pnlFeesToolBar.Controls(buttonName), FENRIZA.Court.CourtControls.Touch.GlassButton)
        End If
        Return btn
    End Function

    ''' <summary>
    ''' Adds the clicked button's docket code to the selected case, and does nothing when no case is
    ''' selected. With a hearing part in the Tag, the docket is added through AddDocketCodeWithParse
    ''' with a computed date and party. Without one, AddCaseDocket is called with the code's
    ''' DocketText and the current time.
    ''' </summary>
    Private Sub HandleDocketButtonClicked(sender As Object, e As EventArgs)

        If Me._ucCaseInfo.GetSelectedCase() Is Nothing Then Return

        Dim btnInfo As String = String.Empty
        Dim arrCodeInfo() As String = Nothing
        Dim strCode As String = String.Empty
        Dim strHearing As String = String.Empty
        Dim party As SharedRemoting.FENRIZABaseClassItem = Nothing


        Dim btn As FENRIZA.Court.CourtControls.Touch.GlassButton = TryCast(sender, FENRIZA.Court.CourtControls.Touch.GlassButton)

        If btn IsNot Nothing Then
            If btn.Tag IsNot Nothing Then
                btnInfo = btn.Tag.ToString().Trim()
                arrCodeInfo = btnInfo.Split("|".ToCharArray())
                strCode = arrCodeInfo(0).Trim()
                If arrCodeInfo.Length > 1 Then
                    strHearing = arrCodeInfo(1).Trim()
                End If

                Array.Clear(arrCodeInfo, 0, arrCodeInfo.Length)
                Array.Resize(arrCodeInfo, 0)
                arrCodeInfo = Nothing

                ' The code is looked up again at click time, and a code that is no longer found
                ' adds nothing.
                Dim dc As Business.cDocketCode = _
                    CourtGlobals.Globals.DocketCodes.GetByDocketCode(strCode)

                If dc IsNot Nothing Then
                    Dim dateActivePhase As Date = DateTime.Now

                    If strHearing.Length > 0 Then
                        ' "case" binds the selected case and "fee" binds the fees control's
                        ' current CaseFee. Any other hearing value leaves party as Nothing but
                        ' still takes the parse path.
                        Select Case strHearing.ToLower()
                            Case "case"
                                party = Me._ucCaseInfo.GetSelectedCase().ToBaseItem()
                            Case "fee"
                                party = Me.ucCaseFees.CaseFee.ToBaseItem()
                        End Select
                        ' The code's DocketDateDefault expression is run through FENRIZAParser
                        ' with the party as owner. Its result is used only when the parser reports
                        ' no error and the text parses as a date. Every other outcome, including
                        ' an exception, keeps the current time.
                        If dc.DocketDateDefault.Length > 0 Then
                            Try
                                Dim par As New FENRIZAParser(False, False) With {.Text = dc.DocketDateDefault, .OwnerObject = party}
                                Dim prError As Boolean = False
                                Dim parResult As String = par.Run(prError, True)
                                ' A failed TryParse overwrites dateActivePhase with the default
                                ' Date, which is why it is reset to Now afterwards.
                                If Not prError AndAlso Not Date.TryParse(parResult, dateActivePhase) Then dateActivePhase = DateTime.Now
                            Catch
                                dateActivePhase = DateTime.Now
                            End Try
                        End If

                        Me._ucCaseInfo.GetSelectedCase().CaseDockets.AddDocketCodeWithParse(dc.ID, dateActivePhase, party)
                    Else
                        Me._ucCaseInfo.GetSelectedCase().CaseDockets.AddCaseDocket(dateActivePhase, dc.ID, dc.DocketText)
                    End If
                End If
                dc = Nothing
            End If
        End If
        party = Nothing
    End Sub

#End Region


    ''' <summary>
    ''' Shows the statute lookup and returns the chosen ID, or 0 on cancel or when there is neither
    ''' a charge with a parent case nor a courtTypeID. The filter on DefaultCourtTypeCode is applied
    ''' only when the charge's court type has FilterStatutes set and overrideFilterStatutes is
    ''' False.
    ''' </summary>
    Private Function DisplayStatuteSelection(ByVal currentCharge As FENRIZA.Court.Business.cCaseCharge, _
                                        Optional ByVal overrideFilterStatutes As Boolean = False, _
                                        Optional ByVal courtTypeID As Integer = 0 _
                                        ) As Integer

        Dim id As Integer = 0

        If (currentCharge Is Nothing OrElse currentCharge.ParentCase Is Nothing) AndAlso _
            courtTypeID = 0 Then
            Return id
        End If

        Try
            Application.UseWaitCursor = True
            ' DoEvents lets the wait cursor appear before the lookup form is built. The Finally
            ' block clears the cursor even when the lookup throws.
            Application.DoEvents()

            Dim saf As New FENRIZA.SharedRemoting.FENRIZAFilterValue With _
            {
                .ComparisonType = ComparisonTypes.fenrizaEqualTo,
                .Field = "DefaultCourtTypeCode"
            }
            ' A positive courtTypeID takes precedence over the case. If that ID matches no court
            ' type, the filter value stays unset.
            If courtTypeID > 0 Then
                Dim ct As FENRIZA.Court.Business.cCourtType = CourtGlobals.Globals.CourtTypes.GetByID(courtTypeID)
                If ct IsNot Nothing Then saf.Value = ct.CourtType
            Else
                ' Without a courtTypeID, the filter value comes from the court type code of the
                ' parent case of the charge returned by GetSelectedCharge.
                saf.Value = GetSelectedCharge().ParentCase.CourtTypeCode
            End If
            ' The lookup form comes from the delegate for column CourtStatuteID of table
            ' tblCaseCharge. The Shown handler is attached for the dialog's lifetime and detached
            ' before disposal.
            Using statutesLookup As frmLookup = StaticInfo.delInitLookupForm.Invoke("tblCaseCharge", "CourtStatuteID")
                AddHandler statutesLookup.Shown, AddressOf HandleFormShown
                If currentCharge IsNot Nothing AndAlso currentCharge.ParentCase IsNot Nothing AndAlso _
                    currentCharge.ParentCase.CourtType.FilterStatutes AndAlso (Not overrideFilterStatutes) Then
                    statutesLookup.FENRIZAFilter = saf
                End If
                If statutesLookup.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' SelectedValue is cast to Integer only on OK. Any other result leaves id at
                    ' 0.
                    id = CType(statutesLookup.SelectedValue, Integer)
                End If
                RemoveHandler statutesLookup.Shown, AddressOf HandleFormShown
            End Using
            saf = Nothing

        Finally
            Application.UseWaitCursor = False
        End Try


        Return id
    End Function

    ''' <summary>
    ''' Only saved dockets, those with CaseDocketID above 0, are passed on to ShowDocketImages
    ''' listeners.
    ''' </summary>
    Private Sub HandleShowDocketImages(cd As Business.cCaseDocket, pcase As Business.cCase)

        If cd IsNot Nothing AndAlso cd.CaseDocketID > 0 Then
            RaiseEvent ShowDocketImages(cd, pcase)
        End If

    End Sub
    ''' <summary>
    ''' Each of these date buttons carries its cCaseCharge in Tag. A button without one does
    ''' nothing.
    ''' </summary>
    Private Sub HandleDateChosen(sender As Object, e As EventArgs) Handles _
        btnCourtDecisionDate.Click,
        btnDLSuspensionEndDate.Click,
        btnDLSuspensionStartDate.Click,
        btnSentenceEffectiveDate.Click,
        btnSentenceImposedDate.Click,
        btnCourtFinalPleaEnteredDate.Click

        Dim btn As FENRIZA.Court.CourtControls.Touch.GlassButton = _
            TryCast(sender, FENRIZA.Court.CourtControls.Touch.GlassButton)
        Dim at As Business.cCaseCharge = Nothing
        If btn IsNot Nothing Then
            at = TryCast(btn.Tag, FENRIZA.Court.Business.cCaseCharge)
            If at IsNot Nothing Then
                ' Mapping the btnName to a field name is a prefix removal
                ' so btnSentenceImposedDate => SentenceImposedDate

                Dim strFieldName As String = btn.Name.Substring(3)

                ' When the stored field yields the default Date, the calendar opens on today.
                ' Cancelling the calendar leaves the field untouched.
                Dim dateCurrent As Date = CDateFromObj(at.FieldByName(strFieldName))
                If dateCurrent = Nothing Then
                    dateCurrent = Date.Now
                End If

                Using frmCalendar As New frmShowCalendar(dateCurrent, strFieldName)
                    frmCalendar.StartPosition = FormStartPosition.CenterScreen
                    frmCalendar.BackColor = Color.Gainsboro
                    If frmCalendar.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        at.FieldByName(strFieldName) = frmCalendar.SelectedDate
                    End If
                End Using
            End If
        End If
    End Sub

    ''' <summary>
    ''' Forwards charge property changes to the case info control, but only while that control
    ''' exists and is not disposed.
    ''' </summary>
    Private Sub _munisentencing_CaseChargeChanged(charge As cCaseCharge, e As System.ComponentModel.PropertyChangedEventArgs) _
        Handles _munisentencing.CaseChargeChanged
        If _ucCaseInfo IsNot Nothing AndAlso _ucCaseInfo.IsDisposed = False Then
            _ucCaseInfo.CaseChargePropertyChanged(charge, e)
        End If
    End Sub

    Private Sub _munisentencing_ShowRecommendation(cc As FENRIZA.Court.Business.cCaseCharge, pcase As Business.cCase) _
        Handles _munisentencing.ShowRecommendation
        RaiseEvent ShowRecommendation(cc, pcase)
    End Sub

    ''' <summary>
    ''' listResults is ByRef, so handlers of this form's ShowSearchCase can fill in the list that
    ''' the sentencing control receives back.
    ''' </summary>
    Private Sub _munisentencing_ShowSearchCase(partyid As Integer, ByRef listResults As System.Collections.Generic.List(Of Integer)) _
        Handles _munisentencing.ShowSearchCase
        RaiseEvent ShowSearchCase(partyid, listResults)
    End Sub

    ''' <summary>
    ''' frm is ByRef, so a handler of SupplyGenericForm can supply the form that the sentencing
    ''' control then uses.
    ''' </summary>
    Private Sub _munisentencing_SupplyGenericForm(ByRef frm As System.Windows.Forms.Form, ugb As UltraGroupBox) _
        Handles _munisentencing.SupplyGenericForm
        RaiseEvent SupplyGenericForm(frm, ugb)
    End Sub

#Region "Tab Sentencing"

    ''' <summary>
    ''' Needs at least one selected charge. The options chosen in frmClearSentencing_Touch are
    ''' applied to each charge. The sentencing view is reloaded through ForceReloadSentencing and
    ''' PopulateState(False) even when the dialog is cancelled.
    ''' </summary>
    Private Sub btnManageSentencing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnManageSentencing.Click
        Dim selectedCharges As List(Of cCaseCharge) = GetSelectedChargesFromChargeSelection.ToList
        If selectedCharges.Count = 0 Then
            MessageBox.Show("Please select at least one charge", "No Charges Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            Using ClearSentencing As New frmClearSentencing_Touch
                If ClearSentencing.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    For Each c In selectedCharges
                        c.ClearSentencing(ClearSentencing.ClearSentencing, ClearSentencing.DocketSentencingChangesOnly, ClearSentencing.Action)
                    Next
                End If
            End Using
            ForceReloadSentencing = True
            PopulateState(False)
        End If
    End Sub

#End Region

#Region "Tab Information"

    ''' <summary>
    ''' Passes the changed court appearance event to the case info control when that control exists.
    ''' </summary>
    Private Sub _ucCourtAppearance_CourtAppearanceChanged(pcaseEvent As Business.cCaseEvent) _
        Handles _ucCourtAppearance.CourtAppearanceChanged
        If _ucCaseInfo IsNot Nothing Then

            _ucCaseInfo.UpdateCourtAppearance(pcaseEvent)
        End If
    End Sub

#End Region

#End Region

#Region "Fees"

#Region "Filter By Charge"

    Private Sub btnFilterByCharge_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles btnFilterByCharge.Click
        ShowFilterByCharge()
    End Sub

    ''' <summary>
    ''' Sets the filter button caption from the stored filter: ALL, OTHER, or a charge count such as
    ''' "3", which gives "FILTER: CNT 3". A value that is not numeric, or whose count has no charge
    ''' on the current case, resets the backing field to ALL and recurses once to show "FILTER:
    ''' ALL".
    ''' </summary>
    Private Sub Populate_btnFilterByCharge()

        Select Case SelectedChargeFilterForFees
            Case "ALL"
                btnFilterByCharge.Text = "FILTER: ALL"

            Case "OTHER"
                btnFilterByCharge.Text = "FILTER: OTHER"

            Case Else
                Dim num As Integer = 0
                Integer.TryParse(SelectedChargeFilterForFees, num)
                Dim c As Business.cCase = GetSelectedCase()
                Dim p As Business.cCaseCharge = Nothing
                If num > 0 Then
                    If c IsNot Nothing Then
                        p = (From cc In c.CaseCharges
                             Where cc.ChargeCount = num).FirstOrDefault()
                    End If
                End If

                If p IsNot Nothing Then
                    btnFilterByCharge.Text = "FILTER: CNT " & num.ToString

                Else
                    ' Writing the field instead of the property keeps the recursion to one step,
                    ' but the fees control is not refiltered by this reset.
                    _selectedChargeFilterForFees = "ALL"
                    Populate_btnFilterByCharge()
                End If

        End Select
    End Sub

    ''' <summary>
    ''' The setter stores the value, updates the button caption and then filters the fees control.
    ''' Populate_btnFilterByCharge may replace the value with ALL before FilterFees reads it back.
    ''' </summary>
    Private Property SelectedChargeFilterForFees As String
        Get
            Return _selectedChargeFilterForFees
        End Get
        Set(value As String)
            _selectedChargeFilterForFees = value
            Populate_btnFilterByCharge()
            If _ucCaseFees IsNot Nothing Then
                _ucCaseFees.FilterFees(SelectedChargeFilterForFees)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Builds the choices ALL (order 1) and OTHER (order 2), then one "CNT n" entry per charge
    ''' sorted by ChargeCount, numbered from order 3. The entry matching the current filter is
    ''' preselected through cl. For charges with counts 2 and 1, CNT 1 gets order 3 and CNT 2 gets
    ''' order 4.
    ''' </summary>
    Private Sub ShowFilterByCharge()
        Dim lookups As New Business.cLookups(CourtGlobals.Globals.Database, CourtGlobals.Globals)
        Dim cl As New List(Of Business.cLookup)
        Dim l As Business.cLookup = Nothing

        l = New Business.cLookup(CourtGlobals.Globals.Database, CourtGlobals.Globals) _
            With {.SuppressDirty = True, .Active = True, .ICPEnabled = True, .ID = 0,
                .Code = "ALL", .Description = "ALL", .DisplayOrder = 1}
        lookups.Add(l)
        If SelectedChargeFilterForFees = "ALL" Then cl.Add(l)

        l = New Business.cLookup(CourtGlobals.Globals.Database, CourtGlobals.Globals) _
            With {.SuppressDirty = True, .Active = True, .ICPEnabled = True, .ID = 0,
                .Code = "OTHER", .Description = "OTHER", .DisplayOrder = 2}
        lookups.Add(l)
        If SelectedChargeFilterForFees = "OTHER" Then cl.Add(l)

        Dim currentCase As cCase = GetSelectedCase()
        Dim kIndex As Integer = 3
        If currentCase IsNot Nothing Then
            ' ChargeCount serves as both the lookup ID and the Code. Code is the value later
            ' stored as the filter and parsed back in Populate_btnFilterByCharge.
            For Each cc As cCaseCharge In currentCase.CaseCharges.OrderBy(Function(x) x.ChargeCount).ToList

                l = New Business.cLookup(CourtGlobals.Globals.Database, CourtGlobals.Globals) _
                    With {
                        .SuppressDirty = True,
                        .Active = True,
                        .ICPEnabled = True,
                        .ID = cc.ChargeCount,
                        .Code = cc.ChargeCount.ToString,
                        .Description = "CNT " & cc.ChargeCount.ToString
                    }
                If SelectedChargeFilterForFees = l.Code Then
                    cl.Add(l)
                End If
                l.DisplayOrder = kIndex
                lookups.Add(l)
                kIndex = kIndex + 1
            Next
        End If


        Using popLookups As New frmPopLookups("Filter By Charge", lookups, False, False)
            popLookups.SelectLookupsSilent(cl)
            Select Case popLookups.ShowDialog()
                Case Windows.Forms.DialogResult.OK
                    cl = popLookups.SelectedItems

                Case Else
                    ' On cancel the preselected items are kept, so the filter is reassigned its
                    ' current value.
                    cl = cl

            End Select
        End Using

        ' Only the first selected item is used, and an empty selection falls back to ALL.
        ' Assigning the property refreshes the button and the fees grid.
        SelectedChargeFilterForFees = If(cl.Count > 0, cl.Item(0).Code, "ALL")

        lookups.Dispose()
        cl.Clear()
        cl = Nothing

    End Sub

#End Region


    ''' <summary>
    ''' Allows the user to adjust various data elements over standard costs.
    ''' </summary>
    ''' <param name="sender">Standard grid declaration.</param>
    ''' <param name="e">Standard grid declaration.</param>
    Private Sub fgSentencingFees_AfterEdit(ByVal sender As Object, ByVal e As RowColEventArgs) _
    Handles fgSentencingFees.AfterEdit
        ' Saves a cell edit to the row's cCaseFee, held in the row's UserData. Column 1 toggles
        ' Assessed, columns 4 and 5 set the amounts, columns 9 and 10 set the dates and column 3
        ' sets the charge ID. An empty cell value stops the handler before anything is saved.
        If fgSentencingFees.Rows(e.Row)(e.Col) Is Nothing Then
            Return
        End If

        Dim selectedCaseFeeGridRow As C1.Win.C1FlexGrid.Row = fgSentencingFees.Rows(e.Row)

        Dim selectedCaseFee As Business.cCaseFee = Nothing
        If selectedCaseFeeGridRow.UserData IsNot Nothing Then
            selectedCaseFee = TryCast(selectedCaseFeeGridRow.UserData, Business.cCaseFee)
        End If

        Select Case e.Col
            Case 1
                ' Column 1 flips the stored flag instead of reading the cell, so the flag follows
                ' the number of edits rather than the checkbox value.
                selectedCaseFee.Assessed = Not selectedCaseFee.Assessed

            Case 4
                selectedCaseFee.BaseFineAmount = CDec(selectedCaseFeeGridRow(4))

            Case 5
                selectedCaseFee.TotalFee = CDec(selectedCaseFeeGridRow(5))

            Case 10
                Dim dateDue As Date = Nothing
                If Date.TryParse(selectedCaseFeeGridRow(10).ToString(), dateDue) Then
                    selectedCaseFee.DueDate = dateDue
                Else
                    ' An invalid date only warns. The fee is still saved and the row refreshed
                    ' below, which puts the stored date back in the cell.
                    MessageBox.Show("Please enter a valid date to continue.", "Invalid Date Entered!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If

            Case 9
                Dim dateEffective As Date = Nothing
                If Date.TryParse(selectedCaseFeeGridRow(9).ToString(), dateEffective) Then
                    selectedCaseFee.EffectiveDate = dateEffective
                Else
                    MessageBox.Show("Please enter a valid date to continue.", "Invalid Date Entered!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If

            Case 3
                selectedCaseFee.CaseChargeID = CIntFromObj(selectedCaseFeeGridRow(3))

        End Select

        ' Saving comes before the refreshes, so the row, the total and the tab text show the saved
        ' values.
        selectedCaseFee.Save()
        RefreshSentencingFeeGridRow(e.Row)
        RefreshSentencingTotalBalanceLabel()
        UpdateTabSentencingText(utcSentencing.Tabs("COSTS AND FINES"))
    End Sub

    ''' <summary>
    ''' Allows the user to rove over grid and grab a specific cost's row and column - toggles 
    ''' or pops up dialog.
    ''' </summary>
    ''' <param name="sender">Standard grid declaration.</param>
    ''' <param name="e">Standard grid declaration.</param>
    Private Sub fgSentencingFees_CellButtonClick(ByVal sender As Object, ByVal e As RowColEventArgs) _
    Handles fgSentencingFees.CellButtonClick
        ' Header rows, where e.Row is below 0, and a disposed grid are ignored. The refreshes run
        ' only when the row holds a cCaseFee.
        If Me.fgSentencingFees.IsDisposed OrElse Me.fgSentencingFees.Disposing Then
            Exit Sub
        End If

        If e.Row < 0 Then
            Exit Sub
        End If

        Dim selectedCaseFee As Business.cCaseFee = TryCast(fgSentencingFees.Rows(e.Row).UserData, FENRIZA.Court.Business.cCaseFee)
        If selectedCaseFee IsNot Nothing Then
            ShowEditorForField(e.Col, selectedCaseFee)
            RefreshSentencingFeeGridRow(e.Row)
            RefreshSentencingTotalBalanceLabel()
            UpdateTabSentencingText(utcSentencing.Tabs("COSTS AND FINES"))
        End If
    End Sub

    ''' <summary>
    ''' Maps a grid column to a field and an editor: 9 and 10 to dates, 4 and 5 to numbers, and 7 to
    ''' the waive editor. Any other column leaves the key empty, so PresentEditorByKey opens
    ''' nothing.
    ''' </summary>
    Private Sub ShowEditorForField(ByVal pColIndex As Integer, ByVal pCaseFee As Business.cCaseFee)
        Dim strEditorKey As String = String.Empty
        Dim dateCurrent As Date = Nothing

        Dim strFieldName As String = String.Empty

        Select Case pColIndex
            Case 9
                ' Effective Date
                strFieldName = "EffectiveDate"
                ' Only the date columns load a current value. Other editors receive the default
                ' Date, which they do not use.
                dateCurrent = pCaseFee.EffectiveDate
                strEditorKey = "date"
            Case 10
                ' Due Date
                strFieldName = "DueDate"
                dateCurrent = pCaseFee.DueDate
                strEditorKey = "date"
            Case 4
                ' Base Fine Amount
                strFieldName = "BaseFineAmount"
                strEditorKey = "numeric"
            Case 5
                ' Net Fine Amount
                strFieldName = "TotalFee"
                strEditorKey = "numeric"
            Case 7
                ' Waived Amount 
                strFieldName = "WaivedAmount"
                strEditorKey = "waive"
        End Select

        ' Activate the Editor
        PresentEditorByKey(strEditorKey, strFieldName, pCaseFee, dateCurrent)
    End Sub

    Private Sub PresentEditorByKey(ByVal pEditorKey As String, ByVal pFieldName As String, ByVal pCaseFee As Business.cCaseFee, ByVal pCurrentDate As Date)
        Select Case pEditorKey
            Case "date"
                ShowDatePickerForCaseFeeDateField(pCurrentDate, pFieldName, pCaseFee)
            Case "numeric"
                ShowNumericEditorForCaseFeeAmountField(pFieldName, pCaseFee)
            Case "waive"
                ShowWaiveEditorForCaseFee(pFieldName, pCaseFee)
        End Select
    End Sub

    ''' <summary>
    ''' When the fee has active waives, the newest one is edited. Otherwise a new waive is created.
    ''' </summary>
    Private Sub ShowWaiveEditorForCaseFee(ByVal pFieldName As String, ByVal pCaseFee As Business.cCaseFee)

        If pCaseFee.HasActiveCaseFeeWaives Then
            UpdateMostRecentCaseFeeWaive(pCaseFee)
        Else
            AddNewCaseFeeWaive(pCaseFee)
        End If
    End Sub

    ''' <summary>
    ''' Picks the active waive with the latest CreateDate. A changed amount or interest flag
    ''' replaces it: the old waive is undone, a new one is added, its amount is checked against the
    ''' fee, it is spread over the disbursements, and the change is committed. A change to the
    ''' reason alone is saved on the existing waive, and an unchanged form does nothing.
    ''' </summary>
    Private Sub UpdateMostRecentCaseFeeWaive(ByVal pCaseFee As cCaseFee)
        Dim caseFeeWaives As List(Of Business.cCaseFeeWaive) = pCaseFee.ActiveCaseFeeWaives
        Dim mostRecentCaseFeeWaive As Business.cCaseFeeWaive = caseFeeWaives.OrderByDescending(Function(x) x.CreateDate).FirstOrDefault()
        Dim savedAmount As Decimal
        Dim newWaiveRecord As Business.cCaseFeeWaive

        If mostRecentCaseFeeWaive IsNot Nothing Then
            Using fee_form As New frmCaseFeeWaiveEditor(mostRecentCaseFeeWaive)
                fee_form.StartPosition = FormStartPosition.CenterScreen
                If fee_form.ShowDialog() = DialogResult.OK Then
                    If (mostRecentCaseFeeWaive.WaiveAmount <> fee_form.EnteredValue) OrElse Not mostRecentCaseFeeWaive.WaiveInterest = fee_form.WaiveInterest Then
                        ' The old waive is undone before the new one is added, so
                        ' CheckProposedWaiveAmount judges the entered amount without the old waive
                        ' still applied.
                        pCaseFee.UndoWaiveRecord(mostRecentCaseFeeWaive, True)
                        newWaiveRecord = pCaseFee.AddWaiveRecord(True, fee_form.WaiveInterest)
                        savedAmount = newWaiveRecord.CheckProposedWaiveAmount(fee_form.EnteredValue, pCaseFee)
                        newWaiveRecord.WaiveReasonID = fee_form.WaiveReasonID
                        newWaiveRecord.SetWaiveAmounts_Article5(pCaseFee.CaseFeeDisbursements, savedAmount)
                        pCaseFee.CommitNewWaives()
                    ElseIf Not mostRecentCaseFeeWaive.WaiveReasonID = fee_form.WaiveReasonID Then
                        mostRecentCaseFeeWaive.WaiveReasonID = fee_form.WaiveReasonID
                        mostRecentCaseFeeWaive.Save()
                    End If
                End If
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Creates a waive only on OK. The entered amount passes through CheckProposedWaiveAmount, and
    ''' the checked amount is what gets spread over the disbursements before CommitNewWaives.
    ''' </summary>
    Private Sub AddNewCaseFeeWaive(ByVal pCaseFee As Business.cCaseFee)
        Dim savedAmount As Decimal
        Dim newWaiveRecord As cCaseFeeWaive
        Using fee_form As New frmCaseFeeWaiveEditor()
            fee_form.StartPosition = FormStartPosition.CenterScreen
            If fee_form.ShowDialog() = DialogResult.OK Then
                newWaiveRecord = pCaseFee.AddWaiveRecord(True, fee_form.WaiveInterest)
                newWaiveRecord.WaiveReasonID = fee_form.WaiveReasonID
                savedAmount = newWaiveRecord.CheckProposedWaiveAmount(fee_form.EnteredValue, pCaseFee)
                newWaiveRecord.SetWaiveAmounts_Article5(pCaseFee.CaseFeeDisbursements, savedAmount)
                pCaseFee.CommitNewWaives()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Writes the entered value into the field named by pFieldName through FieldByName and saves.
    ''' Cancelling changes nothing.
    ''' </summary>
    Private Sub ShowNumericEditorForCaseFeeAmountField(ByVal pFieldName As String, ByVal pCaseFee As Business.cCaseFee)
        Using numfrm As New frmNumericEditor(pFieldName)
            numfrm.StartPosition = FormStartPosition.CenterScreen
            If numfrm.ShowDialog() = DialogResult.OK Then
                pCaseFee.FieldByName(pFieldName) = numfrm.EnteredValue
                pCaseFee.Save()
            End If
        End Using
    End Sub

    Private Sub ShowDatePickerForCaseFeeDateField(ByVal pCurrentDate As Date, ByVal pFieldName As String, ByVal pCaseFee As Business.cCaseFee)

        ' A fee without a date opens the calendar on today. The chosen date is written and saved
        ' only on OK.
        pCurrentDate = If(pCurrentDate = Nothing, Date.Now, pCurrentDate)

        Using calfrm As New frmShowCalendar(pCurrentDate, pFieldName)
            calfrm.StartPosition = FormStartPosition.CenterScreen
            calfrm.BackColor = Color.Gainsboro

            If calfrm.ShowDialog = Windows.Forms.DialogResult.OK Then
                pCaseFee.FieldByName(pFieldName) = calfrm.SelectedDate
                pCaseFee.Save()
            End If
        End Using

    End Sub

#End Region

End Class
