' Drives the case search form's keyboard shortcuts, its load-time setup, its grid events and the
' hand-off of chosen cases to the owning warrant form. Form and grid key handlers route to
' CloseForm, Search, AddCaseToList or AddSelectedCasesToWarrantList depending on focus,
' _searchMode and the owner's type. Load binds the court, case and party type combos, restores the
' saved party type filter and can start a search at once. The flags _bLoading, _bLoadingUG and
' _clicking are shared state that gate or guard handlers. AssignSearchType turns the active tab
' key and the filled-in fields into _searchType and _searchSubType.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports Infragistics.Win.UltraWinGrid
Imports FENRIZALib
Imports System.Data.SqlClient
Imports cWorkspace = FENRIZA.Court.cWorkspace
Imports System.Text
Imports FENRIZA.Court.Library
Imports FENRIZALib.Essentials
Imports FENRIZA.Library
Imports FENRIZA.DradaNo
Imports FENRIZA.Court.Library.ModuleVars
Imports FENRIZA.Court.Business.modLookups
Imports FENRIZA.SharedRemoting

Partial Public Class frmSearchCase
    Inherits FENRIZA.DradaNo.FENRIZAForm

    ' #Region "Variables"
    ' #End Region

    Private Sub frmSearchCase_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' KeyData includes the modifiers, so each case matches only that exact combination; for
        ' example Ctrl+Shift+G fires but Ctrl+Alt+Shift+G does not.
        Select Case e.KeyData
            Case CourtGlobal.CourtKeys.CancelOperation
                CloseForm(True)
                ' Grid Layout Popup Dialog
            Case Keys.Control Or Keys.Shift Or Keys.G
                ' Writes the grid layout to memory as XML and shows it as UTF-8 text for
                ' inspection only; nothing is saved on this path.
                Dim ms As New IO.MemoryStream
                ug.DisplayLayout.SaveAsXml(ms)
                InfoBox.ShowInfoBox(System.Text.Encoding.UTF8.GetString(ms.ToArray), "Layout Content")
                ms.Close()
                ms.Dispose()
            Case Keys.Control Or Keys.Shift Or Keys.S
                InfoBox.ShowInfoBox(_LastSQL, "Last Search SQL")
                ' Grid Layout Property Grid Dialog/Save Layout As if Changes made
            Case Keys.Control Or Keys.Shift Or Keys.P
                ' The property grid edits ug.DisplayLayout directly, so changes take effect while
                ' the dialog is open.
                Using newForm As New FENRIZA.DradaNo.frmGenericPropertyGrid
                    newForm.GridSelectedObject = ug.DisplayLayout
                    newForm.ShowDialog()
                    ' Save the grid layout just in case changes after dialog is closed
                    Dim ms As New IO.MemoryStream
                    ' The layout is always written back to Settings.CaseSearchGridLayout and saved
                    ' after the dialog closes, even if nothing was changed.
                    ug.DisplayLayout.SaveAsXml(ms)
                    Settings.CaseSearchGridLayout = System.Text.Encoding.UTF8.GetString(ms.ToArray)
                    ms.Close()
                    ms.Dispose()
                    Settings.Save()
                End Using
                ' Reset Party.  Move back one search tab
            Case System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Left
                ' Ctrl+Left cycles tabs backward: case number to payment plan, party to case
                ' number, payment plan to party. Any other tab key leaves the tab unchanged, but
                ' the party fields are still cleared.
                ClearSearchFields(pnlSearchParty)
                Select Case utcSearchCase.SelectedTab.Key
                    Case "searchcasenumber"
                        utcSearchCase.SelectedTab = utcSearchCase.Tabs("searchpaymentplan")
                        txtPaymentPlanID.Focus()
                    Case "searchparty"
                        utcSearchCase.SelectedTab = utcSearchCase.Tabs("searchcasenumber")
                        FocusOnYearOrCaseNumberTextBox()
                    Case "searchpaymentplan"
                        utcSearchCase.SelectedTab = utcSearchCase.Tabs("searchparty")
                        txtLastOrBusinessName.Focus()
                End Select
                ' Marking the key handled stops the focused control from also treating Ctrl+arrow
                ' as a caret move.
                e.Handled = True
            Case System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Right
                ' Ctrl+Right clears the case panel instead and cycles forward: case number to
                ' party, party to payment plan, payment plan to case number.
                ClearSearchFields(pnlSearchCase)
                Select Case utcSearchCase.SelectedTab.Key
                    Case "searchcasenumber"
                        utcSearchCase.SelectedTab = utcSearchCase.Tabs("searchparty")
                        txtLastOrBusinessName.Focus()
                    Case "searchparty"
                        utcSearchCase.SelectedTab = utcSearchCase.Tabs("searchpaymentplan")
                        txtPaymentPlanID.Focus()
                    Case "searchpaymentplan"
                        utcSearchCase.SelectedTab = utcSearchCase.Tabs("searchcasenumber")
                        FocusOnYearOrCaseNumberTextBox()
                End Select
                e.Handled = True
            Case Keys.Enter
                ' GetType Is compares exact types, so only a frmAddEditWarrant owner qualifies,
                ' not a subclass. The grid must hold focus and have at least one selected row.
                If Owner IsNot Nothing AndAlso Owner.GetType Is GetType(frmAddEditWarrant) AndAlso (ug.Selected.Rows.Count > 0 And ug.ContainsFocus) Then
                    AddSelectedCasesToWarrantList()
                End If
                e.Handled = True
        End Select

    End Sub
    Private Sub frmSearchCase_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Select Case e.KeyData
            ' On key-up, Enter in the grid closes the form with the current selection. Anywhere
            ' else it runs a search, unless the no-records popup is open.
            Case Keys.Enter
                If ug.Focused Then
                    CloseForm(False)
                Else
                    ' Exiting here also skips setting e.Handled.
                    If NoRecordsPopUpIsOpen Then Exit Sub
                    If GridPagingTrackerControl1.Visible = True Then
                        ' When the pager is visible, it checks its page text before the search
                        ' runs.
                        GridPagingTrackerControl1.CheckExactPageText()
                    End If
                    btnSearch.Focus()
                    Search()
                End If
                e.Handled = True
            ' Toggles focus between the grid and the first field of the current tab. When the grid
            ' has focus on a tab other than case number or party, focus stays where it is.
            Case CourtGlobal.CourtKeys.FocusOnSearch
                If ug.Focused Then
                    Select Case utcSearchCase.SelectedTab.Key
                        Case "searchcasenumber"
                            FocusOnYearOrCaseNumberTextBox()
                        Case "searchparty"
                            txtLastOrBusinessName.Focus()
                    End Select
                Else
                    ug.Focus()
                End If
                e.Handled = True
        End Select
    End Sub

    Private Sub frmSearchCase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' _bLoading stays set only while the court type and case type combos are bound and reset
        ' to no selection; it is cleared before the party type combo is bound.
        _bLoading = True

        Me.txtDOB2.Value = Nothing
        chkShowCharges.Checked = ChargesVisible

        With cboCourtType
            .DisplayMember = "CourtType"
            .ValueMember = "CourtTypeID"
            ' Each court type combo gets its own call limited to the user's read permissions.
            ' SelectedIndex -1 leaves both blank.
            .DataSource = Globals.CourtTypes.GetDataTableByReadPermissions("CourtType", "")
            .SelectedIndex = -1
        End With

        With cboCourtType2
            .ValueMember = "CourtTypeID"
            .DisplayMember = "CourtType"
            .DataSource = Globals.CourtTypes.GetDataTableByReadPermissions("CourtType", "")
            .SelectedIndex = -1
        End With

        ' The case type list is sorted once in place, and both case type combos then bind to the
        ' same sorted object.
        Globals.CaseTypes.Sort("CaseType")

        With cboCaseType
            .DisplayMember = "CaseType"
            .ValueMember = "CaseTypeID"
            .DataSource = Globals.CaseTypes
            .SelectedIndex = -1
        End With

        With cboCaseType2
            .DisplayMember = "CaseType"
            .ValueMember = "CaseTypeID"
            .DataSource = Globals.CaseTypes
            .SelectedIndex = -1
        End With

        _bLoading = False

        Me._SourcePartyTypeList = Globals.Lookups.CasePartyType.InsertSelection("", "(All)", 0).ToTable
        Me.cboCasePartyType.DataSource = Me._SourcePartyTypeList
        Me.cboCasePartyType.DisplayMember = "Description"
        Me.cboCasePartyType.ValueMember = "Code"
        ' Finds the index of the saved SearchPartyTypeFilter code. On no match the loop ends with
        ' i at the last index, so the recheck below confirms a real match. Example: codes "", "D",
        ' "P" with saved "P" gives i=2 and selects it; saved "X" also ends at 2, the recheck
        ' fails, and index 0 is selected.
        Dim i As Int32 = -1
        For Each item As DataRowView In cboCasePartyType.Items
            i += 1
            If item("Code").ToString = My.Settings.SearchPartyTypeFilter Then
                Exit For
            End If
        Next
        If i >= 0 AndAlso CType(cboCasePartyType.Items(i), DataRowView)("Code").ToString = My.Settings.SearchPartyTypeFilter Then
            Me.cboCasePartyType.SelectedIndex = i
        Else
            Me.cboCasePartyType.SelectedIndex = 0
        End If

        CourtGlobal.SetGridColors(fgCharges, "")
        CourtGlobal.SetGridColors(fgCaseEvents, "")

        fgCharges.BackColor = CourtConstants.Colors.BaseBlue

        CheckAndSetupListMode()

        ' Configure Search Sealed Expunged
        Me.chkSearchSealedExpunged.Visible = CourtGlobal.CurrentUser.Rights.OnlyCanAccess("AllowViewSealedParty") OrElse CourtGlobal.CurrentUser.Rights.OnlyCanAccess("AllowViewExpungedParty")

        ' When opened to search a case number, the court type is preselected only if the stored
        ' court type is known, and the search runs at once. Otherwise a positive CourtTypeID locks
        ' both court type combos to that value.
        If _searchCaseNumberOnLoad Then
            If Globals.CourtTypes.GetByCourtType(_searchCaseNumberOnLoadCourtType) IsNot Nothing Then
                cboCourtType.SelectedValue = Globals.CourtTypes.GetByCourtType(_searchCaseNumberOnLoadCourtType).CourtTypeID
            End If
            Search()
        Else
            FocusOnYearOrCaseNumberTextBox()
            If CourtTypeID > 0 Then
                If Globals.CourtTypes.GetByCourtTypeID(CourtTypeID) IsNot Nothing Then
                    cboCourtType.SelectedValue = CourtTypeID
                    cboCourtType.Enabled = False
                    cboCourtType2.SelectedValue = CourtTypeID
                    cboCourtType2.Enabled = False
                End If
            End If
        End If

        ' This check is independent of the case number one, so if both flags are set Search runs
        ' twice.
        If _searchNameOnLoad Then
            Search()
        End If
        btnAddPIAParty.Visible = Settings.ShowPIAOption
        ' On a muni system the OBTS controls are hidden, and the warrant number controls take
        ' their positions so no gap is left.
        If Globals IsNot Nothing AndAlso Globals.Settings IsNot Nothing AndAlso Globals.Settings.MuniSystem Then
            lblobtsnumberor.Visible = False
            lblObtsNumber.Visible = False
            txtObtsNumber.Visible = False
            cboObtsNumber.Visible = False

            lblWarrantNumberOr.Location = lblobtsnumberor.Location
            lblWarrantNumber.Location = lblObtsNumber.Location
            txtWarrantNumber.Location = txtObtsNumber.Location
            cboWarrantNumber.Location = cboObtsNumber.Location
        End If
        ShowFamilyID = cParty.FamilyIDActive
    End Sub

    Private Sub ug_AfterSelectChange(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.AfterSelectChangeEventArgs) Handles ug.AfterSelectChange
        ' Totals the outstanding amount of the selected rows, counting each CaseID once and
        ' accepting either column spelling. Rows with neither column are skipped and their CaseID
        ' is not recorded. Example: selected rows case 10 ($50), case 10 again ($50) and case 12
        ' ($25.50) give 75.50. It shows "Total Amount Owed:  $75.50", with "N" adding group
        ' separators and two decimals for the current culture.
        If Not _bLoadingUG Then
            Dim total As Decimal = 0
            Dim rows As Microsoft.VisualBasic.Collection = CourtGlobal.GetRows(Me.ug)
            Dim _checkedNumbers As List(Of Int32) = New List(Of Int32)
            For Each r As UltraGridRow In rows
                If r.Selected Then
                    If Not _checkedNumbers.Contains(CIntFromObj(r.Cells("CaseID").Value)) Then
                        If r.Cells.Exists("Outstanding Amount") OrElse r.Cells.Exists("OutstandingAmount") Then
                            _checkedNumbers.Add(CIntFromObj(r.Cells("CaseID").Value))
                            total += CDecFromObj(If(r.Cells.Exists("Outstanding Amount"), r.Cells("Outstanding Amount"), r.Cells("OutstandingAmount")).Value)
                        End If
                    End If
                End If
            Next r
            lblTotalAmountOutstanding.Text = String.Format("Total Amount Owed:  ${0}", Format(total, "N"))
            _checkedNumbers.Clear()
            rows.Clear()
            rows = Nothing

        End If
    End Sub

    Private Sub ug_AfterSortChange(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.BandEventArgs) Handles ug.AfterSortChange
        ' Band 0's scroll tip shows the value of the first sorted column while scrolling. With no
        ' sorted columns, the previous tip field is kept.
        If e.Band.SortedColumns.Count > 0 Then
            ug.DisplayLayout.Bands(0).ScrollTipField = e.Band.SortedColumns(0).Key
        End If
    End Sub

    Private Sub ug_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ug.KeyDown
        Select Case e.KeyData
            Case Keys.Enter
                ' Enter in the grid closes the form in search-without-selecting mode; otherwise it
                ' adds the current case to the list.
                If _searchMode = eSearchMode.eSearchWithoutSelecting Then
                    CloseForm(False)
                Else
                    AddCaseToList()
                End If
            ' Keys.O Or Keys.Control is Ctrl+O. In search-without-selecting mode it opens the
            ' binding source's current case in the main form, but only when a current row exists
            ' and its CaseID is positive.
            Case Keys.O Or Keys.Control
                If _searchMode = eSearchMode.eSearchWithoutSelecting Then
                    If Not mbs Is Nothing Then
                        If Not mbs.Current Is Nothing Then
                            Dim CaseID As Int32 = CIntFromObj(CType(mbs.Current, System.Data.DataRowView)("CaseID"))
                            If CaseID > 0 Then
                                CourtGlobal.HandleToMainForm.OpenSingleCase(CaseID)
                            End If
                        End If
                    End If
                Else
                    AddCaseToList()
                End If

        End Select
    End Sub

    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' Resets the pager to page 1 so that new criteria start from the first page before
        ' searching.
        Me.GridPagingTrackerControl1.CurrentPage = 1
        Search()
    End Sub

    Private Sub TextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMiddleName.TextChanged, txtLastOrBusinessName.TextChanged, txtFirstName.TextChanged, txtCitationNumber.TextChanged, txtSAOCaseNumber.TextChanged, txtArrestingCaseNumber.TextChanged, txtPaymentScheduleID.TextChanged, txtPaymentPlanID.TextChanged, txtBookingNumber.TextChanged, txtObtsNumber.TextChanged, txtCitationVehicleTagNumber.TextChanged, txtInmateID.TextChanged, txtBondNumber.TextChanged, txtDOCNumber.TextChanged, txtFamilyCode.TextChanged, txtStreetAddress.TextChanged, txtCity.TextChanged, txtZipCode.TextChanged

        ' Pairs each text box with its operator combo by name: "cbo" plus the name after the first
        ' three characters, taken from the same parent, so txtCity pairs with cboCity. Blank text
        ' clears the operator and drops the combo from the tab order. The first non-blank text
        ' defaults the operator to "Starts With" unless one is already chosen.
        Dim tb As TextBox = CType(sender, TextBox)
        Dim cb As ComboBox = CType(tb.Parent.Controls("cbo" & tb.Name.Substring(3)), ComboBox)
        If tb.Text.Trim() = String.Empty Then
            cb.SelectedIndex = -1
            cb.TabStop = False

        Else
            If (cb.SelectedIndex = -1) Then
                cb.Text = "Starts With"
            End If
        End If
    End Sub

    Private Sub CheckOwnerFormAndAddCasesToWarrant()
        ' Add selected cases to Warrant party list (frmAddEditWarrant)
        If Me.Owner IsNot Nothing AndAlso Me.Owner.GetType Is GetType(frmAddEditWarrant) Then
            AddSelectedCasesToWarrantList()
        End If
    End Sub

    Private Sub AddSelectedCasesToWarrantList()

        ' Gathers CaseIDs from the selected grid rows that the warrant's process control does not
        ' already list. Each case already listed gets its own message box.
        Dim warrantForm As frmAddEditWarrant = CType(Me.Owner, frmAddEditWarrant)
        Dim selectedCaseId As Int32 = CInt(CType(mbs.Current, System.Data.DataRowView)("CaseID"))
        Dim reusableCheckedNumbers As New List(Of Int32)

        For Each r As UltraGridRow In CourtGlobal.GetRows(Me.ug)
            If r.Selected Then
                selectedCaseId = CIntFromObj(r.Cells("CaseID").Value)
                If Not warrantForm.ucCaseProcessAction.IsCaseInList(selectedCaseId) Then
                    reusableCheckedNumbers.Add(selectedCaseId)
                Else
                    MessageBox.Show("Case " & cCase.CaseNumberFromCaseID(selectedCaseId) & " is already included in the active process.", "Case Already in List!", MessageBoxButtons.OK)
                End If
            End If
        Next r

        ' LoadCases is called with the gathered list even when it is empty.
        warrantForm.ucCaseProcessAction.LoadCases(reusableCheckedNumbers)

        ' Reset Message
        Dim messageToShow As String = Nothing
        Dim messageTitle As String = Nothing
        Dim validResult As Boolean = False

        ' Several cases are joined with ", ", and the comma is left out after any ID equal to the
        ' last one. Example: IDs 5, 7 and 9 produce "Cases N5, N7, N9 succesfully added…", where N
        ' is the case number. When no case was added, no summary appears.
        If reusableCheckedNumbers.Count > 1 Then
            messageTitle = "Cases Added to Active Process!"
            messageToShow = "Cases "
            For Each i As Int32 In reusableCheckedNumbers
                messageToShow &= (cCase.CaseNumberFromCaseID(i))
                If i <> reusableCheckedNumbers.Last Then
                    messageToShow &= ", "
                End If
            Next
            messageToShow &= " succesfully added to the active process."
            validResult = True
        ElseIf reusableCheckedNumbers.Count = 1 Then
            messageTitle = "Case Added to Active Process!"
            messageToShow = "Case " & cCase.CaseNumberFromCaseID(reusableCheckedNumbers(0)) & " successfully added to the active process."
            validResult = True
        End If

        'Show MessageBox with results
        If validResult Then
            MessageBox.Show(messageToShow, messageTitle, MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub ug_DoubleClickRow(sender As Object, e As DoubleClickRowEventArgs) Handles ug.DoubleClickRow
        ' _clicking blocks re-entry while a previous double-click is still being handled, for
        ' example while a message box is open. Finally clears it even when the handling throws.
        If Not _clicking Then
            Try
                _clicking = True

                ' With no owner, the search mode decides between closing and adding. A warrant
                ' owner gets the selected cases. Any other owner type does nothing.
                If Me.Owner Is Nothing Then
                    ' If form was not opened from Add/Edit Warrant screen

                    ' Add to dialog grid and close if user presses enter...
                    If _searchMode = eSearchMode.eSearchWithoutSelecting Then
                        CloseForm(False)
                    Else
                        AddCaseToList()
                    End If
                Else
                    '  If form was opened from Add/Edit Warrant screen
                    If Me.Owner.GetType Is GetType(frmAddEditWarrant) Then
                        AddSelectedCasesToWarrantList()
                    End If
                End If
            Finally
                _clicking = False
            End Try
        End If

    End Sub

    Private Sub dtp_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpOffenseDateRange.CloseUp, dtpOffenseDate.CloseUp, dtpCaseOpenDateRange.CloseUp, dtpCaseOpenDate.CloseUp, dtpElectionDemandDate1.CloseUp, dtpElectionDemandDate2.CloseUp
        ' Maps a picker to its text box by name, so dtpOffenseDate maps to txtOffenseDate. The
        ' text box is looked up in the case panel first, then the property panel, and nothing
        ' happens if neither holds it.
        Dim controlName As String = String.Format("txt{0}", CType(sender, DateTimePicker).Name.Substring(3))
        Dim targetTextBox As TextBox = CType(pnlSearchCase.Controls(controlName), TextBox)
        If targetTextBox Is Nothing Then
            targetTextBox = CType(pnlSearchProperty.Controls(controlName), TextBox)
        End If
        If (targetTextBox IsNot Nothing) Then
            ' Copies the picker's displayed text, so the text box gets the picker's display
            ' format.
            targetTextBox.Text = CType(sender, DateTimePicker).Text
        End If
    End Sub

    ''' <summary>
    ''' Public entry point so that other forms can trigger the same search the form runs itself.
    ''' </summary>
    Public Sub PerformSearch()
        Search()
    End Sub

    ''' <summary>
    ''' Assign Search type and sub-type
    ''' </summary>
    Private Sub AssignSearchType(ByVal searchKey As String)
        ' #Search option
        If searchKey = "searchcasenumber" Then
            Me._searchType = "CaseNumberSearch"
            Me._searchSubType = "CaseNumber"
            If txtStatuteNumber.Text.Trim <> "" Then
                Me._searchSubType = "StatuteNumberSearch"
            ElseIf txtYear.Text.Trim <> "" OrElse cboCourtType.Text.Trim <> "" OrElse txtSequence.Text.Trim <> "" Then
                Me._searchSubType = "CaseNumber"
            ElseIf txtCitationNumber.Text.Trim <> "" Then
                Me._searchSubType = "CitationNumber"
            ElseIf txtCitationVehicleTagNumber.Text.Trim <> "" Then
                Me._searchSubType = "CitationVehicleTagNumber"
            ElseIf txtBondNumber.Text.Trim <> "" Then
                Me._searchSubType = "BondNumber"
            ElseIf txtArrestingCaseNumber.Text.Trim <> "" Then
                Me._searchSubType = "ArrestingCaseNumber"
            ElseIf txtSAOCaseNumber.Text.Trim <> "" Then
                Me._searchSubType = "SAOCaseNumber"
            ElseIf txtBookingNumber.Text.Trim <> "" Then
                Me._searchSubType = "BookingNumberSearch"
            ElseIf txtObtsNumber.Text.Trim <> "" Then
                Me._searchSubType = "ObtsNumberSearch"
            ElseIf txtWarrantNumber.Text.Trim <> "" Then
                Me._searchSubType = "WarrantNumberSearch"
            ElseIf txtAttorneyFileNumber.Text.Trim <> "" Then
                Me._searchSubType = "AttorneyFileNumber"
            ElseIf Not String.IsNullOrEmpty(txtComplaintNumber.Text) Then
                Me._searchSubType = "ComplaintNumber"
            End If
        ElseIf searchKey = "searchpaymentplan" Then
            ' This branch leaves _searchType as it was. Plan ID takes priority over schedule ID,
            ' and if neither is filled the sub-type also keeps its previous value.
            If txtPaymentPlanID.Text.Trim.Length > 0 Then
                Me._searchSubType = "PaymentPlan"
            ElseIf txtPaymentScheduleID.Text.Trim.Length > 0 Then
                Me._searchSubType = "PaymentPlanSchedule"
            End If
        ElseIf searchKey = "searchproperty" Then
            Me._searchType = "PropertySearch"
            Me._searchSubType = "PropertySearch"
        Else
            ' Any other key, including "searchparty", runs a party search. A positive PartyPIN
            ' switches it to lookup by the party's primary key.
            Me._searchType = "CasePartySearch"
            Me._searchSubType = "CasePartySimple"
            If PartyPIN > 0 Then
                Me._searchSubType = "CasePartyByPartyPrimaryKey"
            End If
        End If
    End Sub
End Class
