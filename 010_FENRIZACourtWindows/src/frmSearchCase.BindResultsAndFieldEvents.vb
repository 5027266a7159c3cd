' Binds case-search results to the main grid and handles input on the form's search fields.
' BindResults takes the last result set, optionally keeps only primary-name rows, and binds it to
' `ug` through the binding source `mbs`. It then applies sort, currency format and the default
' layout, and finally the user's saved layout. It also works out how many rows the query could
' return and the page count. The shared `_bLoadingUG` flag is set while binding; it stops the
' `mbs` current-row handler from loading charges and events, and stops `SaveGridLayout` from
' storing a half-built layout. `_newSearch` is raised when a search field gets focus and cleared
' at the end of each bind.
Imports FENRIZA.Court.Business
Imports FENRIZALib
Imports DradaNo
Imports CourtConstants
Imports FENRIZA.SharedRemoting
Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinGrid
Imports System.IO
Imports System.Globalization
Imports C1.Win.C1FlexGrid
Imports Infragistics.Win
Imports System.ComponentModel
Imports FENRIZA

Partial Public Class frmSearchCase
    Inherits FENRIZA.DradaNo.FENRIZAForm

#Region " Code specific to search engine "

    ''' <summary>
    ''' The outcome is handed back by setting `_TopMax`, the status text, the selection and the
    ''' paging control. Any failure is rethrown with the last SQL text attached. The Finally block
    ''' re-enables the Search button and stops the marquee on both success and failure. The paging
    ''' block after the Try reads `TotalRowCount` from the first bound row, so it only does work for
    ''' queries that return that column.
    ''' </summary>
    Protected Sub BindResults()
        Try

            Dim tsw As New Stopwatch
            tsw.Start()
            _bLoadingUG = True
            ' `Copy()` followed by `Rows.Clear()` gives an empty table with the same columns, so
            ' primary-name rows can be imported into it. In the two Else branches, `_Results2`
            ' becomes the source table itself rather than a filtered copy.
            _Results2 = New DataTable
            _Results2 = _Results.Tables(0).Copy()
            _Results2.Rows.Clear()
            Dim resultsCount As Integer
            If Me.chkCheckAkaNames.Checked = False Then
                If _Results.Tables(0).Columns.Contains("Nametype") Then
                    Dim dr() As DataRow = _Results.Tables(0).Select("NameType = 'Primary'")

                    For Each r As DataRow In dr
                        _Results2.ImportRow(r)
                    Next
                Else
                    _Results2 = _Results.Tables(0)
                End If
            Else
                _Results2 = _Results.Tables(0)
            End If
            resultsCount = _Results2.Rows.Count
            ' This interim text is painted before the possibly slow bind; it is replaced after
            ' binding without the "Binding..." suffix.
            ttslText.Text = CStr(resultsCount) & " Record" & IIf(resultsCount = 1, "", "s").ToString & " Found  Search took " & (_SearchStopwatch.ElapsedMilliseconds / 1000).ToString("0.000") & " seconds.  Binding..."
            staResultsSummary.Refresh()

            mbs.DataSource = _Results2
            ug.DataSource = mbs
            ug.DataBind()

            Try
                ' Any previous sort is cleared, and the band is then sorted on the first of these
                ' case or citation number columns that it contains, checked in the order listed.
                ug.DisplayLayout.Bands.Item(0).SortedColumns.Clear()
                ug.DisplayLayout.Bands(0).ScrollTipField = Nothing

                ' Return to sort in stored sort order
                If ug.DisplayLayout.Bands(0).Columns.Exists("Case Number") Then
                    ug.DisplayLayout.Bands(0).SortedColumns.Add("Case Number", True)
                ElseIf ug.DisplayLayout.Bands(0).Columns.Exists("Case #") Then
                    ug.DisplayLayout.Bands(0).SortedColumns.Add("Case #", True)
                ElseIf ug.DisplayLayout.Bands(0).Columns.Exists("Citation #") Then
                    ug.DisplayLayout.Bands(0).SortedColumns.Add("Citation #", True)
                ElseIf ug.DisplayLayout.Bands(0).Columns.Exists("Citation Number") Then
                    ug.DisplayLayout.Bands(0).SortedColumns.Add("Citation Number", True)
                End If

                If ug.DisplayLayout.Bands(0).Columns.Exists("Outstanding Amount") Then
                    ug.DisplayLayout.Bands(0).Columns("Outstanding Amount").Format = "$0.00"
                End If
                If ug.DisplayLayout.Bands(0).Columns.Exists("Unpaid Principal Balance") Then
                    ug.DisplayLayout.Bands(0).Columns("Unpaid Principal Balance").Format = "$0.00"
                End If
            Catch
                'ignore column sort errors
            End Try

            Me.Controls.Add(Me.staResultsSummary)

            tsw.Stop()

            If _usesPaging Then
                _TopMax = resultsCount
            Else
                ' Without paging, the row cap is read from the SQL's TOP clause. For "SELECT TOP
                ' (500) *", the ")" is found at index 15, and the text between "TOP (" and ")"
                ' gives 500. For "SELECT TOP 500 *" with no ")", the first attempt yields 0. The
                ' fallback then takes the text between "TOP " and the next space, giving 500.
                If _LastSQL.Contains("TOP") Then
                    Dim tTopEnd As Integer = _LastSQL.IndexOf(")", _LastSQL.IndexOf(" TOP") + 5)
                    _TopMax = If(tTopEnd >= _LastSQL.IndexOf("TOP") + 5, CIntFromObj(_LastSQL.Substring(_LastSQL.IndexOf("TOP") + 5, (tTopEnd - _LastSQL.IndexOf("TOP") - 5))), 0)
                    If _TopMax = 0 Then
                        _TopMax = CIntFromObj(_LastSQL.Substring(_LastSQL.IndexOf("TOP") + 4, ((_LastSQL.IndexOf(" ", _LastSQL.IndexOf("TOP") + 4) - _LastSQL.IndexOf("TOP")) - 4)))
                    End If
                End If
            End If

            ttslText.Text = CStr(resultsCount) & " Record" & IIf(resultsCount = 1, "", "s").ToString & " Found  Search took " & (_SearchStopwatch.ElapsedMilliseconds / 1000).ToString("0.000") & " seconds."
            ' The note is shown only when a positive cap is below the row count, for example a cap
            ' of 500 with 600 rows.
            If _TopMax > 0 AndAlso _TopMax < resultsCount Then
                ttslText.Text &= " (List Truncated... First " & _TopMax & " shown.)"
            End If

            _SearchStopwatch.Reset()

            CourtGlobal.AutoSizeGridColumns(ug, PerformAutoSizeType.AllRowsInBand)

            Application.UseWaitCursor = False

            ' The default layout is applied before the saved user layout below, so that the user's
            ' settings override it.
            LoadLayout()

            ' Hide the caseId column which is necessary for the code
            ' but should not be shown to the user
            ug.DisplayLayout.Bands(0).Columns("CaseID").Hidden = True

            ug.DisplayLayout.Bands(0).Columns("ActiveProcess").Hidden = True

            ' A single result is selected and activated; with `ReturnOnOne` it closes the form the
            ' same way OK does (`CloseForm(False)`).
            If ug.Rows.Count = 1 Then
                ug.Rows(0).Selected = True
                ug.Selected.Rows(0).Activated = True
                If ReturnOnOne Then
                    CloseForm(False)
                End If
            ElseIf ug.Rows.Count > 0 Then
                ug.Rows(0).Selected = True
                ug.Selected.Rows(0).Activated = True
                ug.Focus()
            Else
                ' With no rows, the Search button is restored before the modal message.
                ' `NoRecordsPopUpIsOpen` stays set only while the box is open.
                ToolStripProgressBar1.Visible = False
                ToolStripProgressBar1.MarqueeAnimationSpeed = 0
                btnSearch.Enabled = True
                btnSearch.Text = "Search"
                btnSearch.Refresh()
                Try
                    NoRecordsPopUpIsOpen = True
                    MessageBox.Show("No records found matching your criteria.", "No Records Found", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    SetNoRecordPopUpFalse()
                    btnSearch.Focus()
                End Try
            End If

            'Always load my cookie settings AFTER the default layout is loaded.
            Using gridLayout As MemoryStream = GetGridLayoutXML()
                If gridLayout IsNot Nothing Then
                    ' Load the saved grid layout.
                    ug.DisplayLayout.LoadFromXml(gridLayout)
                End If
            End Using

            ' Using the configured layout, check to see if the Scroll Tip has been unconfigured  and reset it. Paging shows 0 items
            If ug.DisplayLayout.Bands(0).Columns.Exists(ug.DisplayLayout.Bands(0).ScrollTipField) = False Then
                ug.DisplayLayout.Bands(0).ScrollTipField = Nothing
            End If

            ' The flag must be cleared before the call below, because `mbs_CurrentChanged` does
            ' nothing while it is set.
            _bLoadingUG = False

            'this is needed to update the charges tab
            mbs_CurrentChanged(Me, EventArgs.Empty)

            ug.DisplayLayout.Override.SelectTypeRow = SelectType

        Catch ex As Exception

            Throw New ApplicationException("Failure Binding Case Search Results from " & _LastSQL & ": " & ex.Message, ex)
        Finally
            _bLoadingUG = False

            ToolStripProgressBar1.Visible = False
            ToolStripProgressBar1.MarqueeAnimationSpeed = 0
            btnSearch.Enabled = True
            btnSearch.Text = "Search"
            btnSearch.Refresh()

        End Try
        If ug.DisplayLayout.Bands(0).Columns.Exists("TotalRowCount") Then
            If ug.Rows.Count > 0 Then 'need to avoid a divide by 0 error when ug.Rows.Count = 0
                Dim resultsCount As Integer = Convert.ToInt32(ug.Rows(0).Cells("TotalRowCount").Value)
                GridPagingTrackerControl1.TotalItems = resultsCount
                GridPagingTrackerControl1.Visible = True
                'Need To Re-Calculate Max Pages (Each Query)
                If resultsCount Mod GridPagingTrackerControl1.MaxItemsPerPage = 0 Then
                    resultsCount = CInt(resultsCount / GridPagingTrackerControl1.MaxItemsPerPage)
                Else
                    resultsCount = CInt(Math.Floor(resultsCount / GridPagingTrackerControl1.MaxItemsPerPage) + 1)
                End If
                GridPagingTrackerControl1.MaxPages = resultsCount
            End If
            ug.DisplayLayout.Bands(0).Columns("TotalRowCount").Hidden = True
        End If

        If ug.DisplayLayout.Bands(0).Columns.Exists("RowNumber") Then
            ug.DisplayLayout.Bands(0).Columns("RowNumber").Hidden = True
        End If


        ' Paging and new-search state are reset after every bind; the next paged search has to set
        ' `_usesPaging` again.
        GridPagingTrackerControl1.Enabled = True
        _usesPaging = False
        _newSearch = False
    End Sub
#End Region


    ''' <summary>
    ''' Selects any existing text when one of the listed search fields is entered, so typing
    ''' replaces it, and marks the search as new. Senders that are not a TextBox are ignored,
    ''' including for the flag.
    ''' </summary>
    Private Sub txtYear_GotFocus(sender As Object, e As System.EventArgs) Handles txtDriversLicenseNumber.GotFocus, txtDriversLicenseNumber.Enter, txtMiddleName.GotFocus, txtMiddleName.Enter, txtLastOrBusinessName.GotFocus, txtLastOrBusinessName.Enter, txtFirstName.GotFocus, txtFirstName.Enter, txtCitationNumber.GotFocus, txtCitationNumber.Enter, txtSAOCaseNumber.GotFocus, txtSAOCaseNumber.Enter, txtArrestingCaseNumber.GotFocus, txtArrestingCaseNumber.Enter, txtSequence.GotFocus, txtSequence.Enter, txtYear.GotFocus, txtYear.Enter, txtSSN.GotFocus, txtSSN.Enter, txtPaymentScheduleID.GotFocus, txtPaymentScheduleID.Enter, txtPaymentPlanID.GotFocus, txtPaymentPlanID.Enter, txtBookingNumber.GotFocus, txtBookingNumber.Enter, txtObtsNumber.GotFocus, txtObtsNumber.Enter, txtWarrantNumber.Enter, txtWarrantNumber.GotFocus, txtCitationVehicleTagNumber.GotFocus, txtCitationVehicleTagNumber.Enter, txtBondNumber.Enter, txtStatuteNumber.Enter, txtStatuteNumber.GotFocus, txtStreetAddress.GotFocus, txtCity.GotFocus, txtZipCode.GotFocus, txtElectionDemandDate1.GotFocus, txtElectionDemandDate2.GotFocus, txtUnpaidPrincipalBalance1.GotFocus, txtUnpaidPrincipalBalance1.Click, txtUnpaidPrincipalBalance2.GotFocus, txtUnpaidPrincipalBalance2.Click
        If TypeOf sender Is TextBox Then
            Dim txt As TextBox = CType(sender, TextBox)
            If txt.Text.Trim.Length > 0 Then
                txt.SelectAll()
            End If
            _newSearch = True
        End If
    End Sub

    Private Sub FormatCurrencyField(sender As Object, e As EventArgs) Handles txtUnpaidPrincipalBalance1.LostFocus, txtUnpaidPrincipalBalance2.LostFocus
        Dim t As TextBox = CType(sender, TextBox)
        Try
            If t.Text.Length > 0 Then
                ' `FormatCurrency` adds a currency symbol, and `Substring(1)` removes the first
                ' character. With a US culture, "1234.5" becomes "$1,234.50" and then "1,234.50".
                ' Text that cannot be formatted throws, and the field is then emptied.
                t.Text = FormatCurrency(t.Text, 2, TriState.True, TriState.UseDefault, TriState.UseDefault).Substring(1)
            End If
        Catch
            t.Text = ""
        End Try

    End Sub

    Private Sub txtYear_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtYear.KeyPress
        ' Typing "-" in the year box moves to the sequence box and the dash is discarded. A number
        ' typed as "21-45" is therefore split across the two fields.
        If e.KeyChar = "-"c Then
            Me.txtSequence.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub txtYear_PasteRequested(sender As Object, e As CancelEventArgs) Handles txtYear.PasteRequested
        Dim tCaseNumber As String = Clipboard.GetText().Trim()
        If tCaseNumber <> "" Then
            ' When the pasted text fills the case number fields, the paste itself is cancelled so
            ' the raw text never lands in the year box. An empty clipboard cancels the paste as
            ' well.
            e.Cancel = AutoPopulateCaseNumberFields(tCaseNumber)
        Else
            e.Cancel = True
        End If
    End Sub

    ' Used to break down A 12 digit case number into the proper parts.
    Private Function AutoPopulateCaseNumberFields(ByVal tCaseNumber As String) As Boolean
        'Check This case number against the database to see if it exists.  We need to do this check as the ending sequence number can be 1 to 4 digits.
        'This change prevents problems when there are case numbers that are close together, such as 100, 101, 10100, and 10101

        Using tCase = New cCase(CourtGlobal.Database, CourtGlobal.Globals)
            ' The stored case, if any, wins. Only when no case with this number has a positive
            ' `CaseID` is the text split by position below.
            tCase.LoadByCaseNumber(tCaseNumber)
            If tCase.CaseID > 0 Then
                txtYear.Text = tCase.CaseOpenYear.ToString
                txtSequence.Text = tCase.CaseSequenceNumber.ToString
                cboCourtType.Text = tCase.CourtTypeCode
                Return True
            End If
        End Using

        ' Fixed layout: two year digits, six sequence characters, two court-type characters. For
        ' "21001234CF", the year comes from "21" through the calendar's two-digit-year window, the
        ' sequence is "001234" and the court type is "CF". Any characters after the tenth are
        ' ignored.
        If tCaseNumber.Length >= 10 Then
            Dim tYear As Integer = 0
            tCaseNumber.Trim()
            If IsNumeric(tCaseNumber.Substring(0, 2)) Then
                tYear = CultureInfo.CurrentCulture.Calendar.ToFourDigitYear(CIntFromObj(tCaseNumber.Substring(0, 2)))
                txtYear.Text = tYear.ToString
                txtSequence.Text = tCaseNumber.Substring(2, 6)
                cboCourtType.Text = tCaseNumber.Substring(8, 2)
                Return True
            End If
        ElseIf tCaseNumber.Length >= 7 AndAlso tCaseNumber.Substring(2, 1) = "-" Then
            Dim yr As Integer = CIntFromObj(tCaseNumber.Substring(0, 2))
            yr = CultureInfo.CurrentCulture.Calendar.ToFourDigitYear(yr)
            txtYear.Text = yr.ToString
            cboCourtType.Text = tCaseNumber.Substring(tCaseNumber.Length - 4, 2)
            txtSequence.Text = tCaseNumber.Substring(3, tCaseNumber.Length - 7)
            Return True
        End If
        ' A non-numeric year prefix returns False, so the caller lets the paste go ahead.
        Return False
    End Function

    Private Sub txtYear_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtYear.Validating
        Dim ty As Integer = CIntFromObj(txtYear.Text)

        ' A value that parses to 0 clears the box and beeps, unless the text is exactly "00".
        ' Values under 100 (including "00") are widened through the calendar's two-digit-year
        ' window. Larger values are written back as the parsed number, so "0150" becomes "150".
        If ty = 0 AndAlso txtYear.Text <> "00" Then
            txtYear.Text = ""
            Beep()
        Else
            If ty < 100 Then
                'convert 2 digit year enetered to 4 digit year for full date
                ty = CultureInfo.CurrentCulture.Calendar.ToFourDigitYear(ty)
            End If
            txtYear.Text = ty.ToString
        End If
    End Sub

    Private Sub txtSequence_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSequence.KeyPress
        ' A letter typed in the sequence box is not inserted. Focus moves to the court type combo,
        ' which is set to the first item starting with that letter. Selecting the second character
        ' means the next keystroke replaces it. If no item matches, `SelectedIndex` becomes -1.
        If Not IsNumeric(e.KeyChar) AndAlso Char.IsLetter(e.KeyChar) Then
            e.Handled = True
            Me.cboCourtType.Focus()
            Me.cboCourtType.SelectedIndex = Me.cboCourtType.FindString(CStr(e.KeyChar))
            If Me.cboCourtType.SelectedIndex >= 0 Then
                Me.cboCourtType.SelectionStart = 1
                Me.cboCourtType.SelectionLength = 1
            End If
        End If

    End Sub

    Private Sub comboBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboCourtType.KeyPress, cboCourtType2.KeyPress, cboCaseType.KeyPress, cboCaseType2.KeyPress
        Dim cb = TryCast(sender, ComboBox) 'use TryCast instead of CType to avoid exception
        If cb IsNot Nothing Then
            ' Letters are upper-cased, then rejected with a beep when no combo item would start
            ' with the resulting text.
            If Char.IsLetter(e.KeyChar) Then
                e.KeyChar = Char.ToUpper(e.KeyChar)
                If ValidateComboBox(cb, e.KeyChar) Then
                    e.Handled = True
                    Beep()
                End If
            End If
        End If
    End Sub

    Private Function ValidateComboBox(combo As ComboBox, input As String) As Boolean
        ' Builds the text the combo would hold if the key replaced the current selection, then
        ' checks it as a prefix. For example, with text "C", caret at 1 and no selection, typing
        ' "F" tests "CF"; a result of -1 means no match, and the key is rejected.
        Return combo.FindString(combo.Text.Remove(combo.SelectionStart, combo.SelectionLength).Insert(combo.SelectionStart, input)) < 0
    End Function

    Private Sub mbs_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mbs.CurrentChanged
        ' Fills the charges and events grids for the current result row. This is skipped during
        ' binding and while charges are hidden.
        If Not _bLoadingUG AndAlso ChargesVisible Then
            Dim rv As DataRowView = CType(mbs.Current, DataRowView)
            If rv IsNot Nothing Then
                Dim caseid As Integer = CIntFromObj(rv("CaseID"))
                Using ccc As New cCaseCharges(Nothing, Nothing)
                    ccc.LoadByCaseID(caseid)

                    Me.fgCharges.Row = -1
                    ' Setting the row count to the fixed-row count removes all data rows and keeps
                    ' the header.
                    Me.fgCharges.Rows.Count = Me.fgCharges.Rows.Fixed

                    ' need to set the ChargeNumber in the SummaryText and flexgrid
                    ' and need to sort the charges in the flex grid by the CaseChargeID
                    ccc.Sort("ProsecutorSequenceNumber")
                    For Each cc As cCaseCharge In ccc
                        Dim dsRow As Row = fgCharges.Rows.Add()
                        dsRow(0) = cc.ChargeCount
                        'Can't set the summary in the class as the class doesn't know the count nor the arrest seg number, but the flex does
                        dsRow(1) = cc.SummaryText
                        dsRow(2) = cc.CourtActionTaken
                    Next
                End Using

                Using ccr As New cCaseEvents(Nothing, Nothing)
                    ccr.LoadByCaseID(caseid)
                    ' One row is kept, which assumes a single header row in the events grid.
                    Me.fgCaseEvents.Rows.Count = 1
                    ' Case Events not sorted By Most recent date to earliest date.
                    ccr.Sort("CaseStartDateTime DESC")
                    Dim cce As cCaseEvent
                    Dim dsRow As Row = Nothing
                    Dim UseDate As DateTime = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime
                    For idx As Integer = 0 To ccr.Count - 1
                        cce = ccr.Items(idx)
                        ' Only events dated today or later, by the database clock's date, and not
                        ' yet disposed are listed.
                        If cce.CaseStartDateTime.Date >= UseDate.Date AndAlso Not cce.CourtResultIsDisposed Then
                            dsRow = Me.fgCaseEvents.Rows.Add()
                            If cce.ParentEvent IsNot Nothing Then dsRow("Judge") = cce.ParentEvent.JudgeName
                            ' The event type code comes from the global event-type list when the
                            ' event has an ID that the list recognises. Otherwise it falls back to
                            ' the parent event's code, and is left blank if there is no parent.
                            If cce.CaseEventTypeID > 0 Then
                                Dim et As cEventType = Globals.EventTypes.GetByID(cce.CaseEventTypeID)
                                If et IsNot Nothing Then
                                    dsRow("ActualEventType") = et.EventTypeCode
                                Else
                                    If cce.ParentEvent IsNot Nothing Then dsRow("ActualEventType") = cce.ParentEvent.EventTypeCode
                                End If
                            Else
                                If cce.ParentEvent IsNot Nothing Then dsRow("ActualEventType") = cce.ParentEvent.EventTypeCode
                            End If
                            dsRow("Date") = cce.CaseStartDateTime.ToShortDateString()
                            dsRow("Time") = cce.CaseStartDateTime.ToShortTimeString
                            If cce.ParentEvent IsNot Nothing Then dsRow("Room") = cce.ParentEvent.CourtRoomCode
                            dsRow("CaseEventID") = cce.CaseEventID
                        End If
                    Next idx
                End Using
            End If
        End If
    End Sub


    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        CloseForm(False)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        CloseForm(True)
    End Sub

    Private Sub chkShowCharges_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowCharges.CheckedChanged
        ChargesVisible = chkShowCharges.Checked
    End Sub

    Private Sub btnOpenCase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpenCase.Click
        AddCaseToList()
    End Sub

    Private Sub btnAddPIAParty_Click(sender As Object, e As EventArgs) Handles btnAddPIAParty.Click
        ' Builds a new active party from the search fields, upper-cased, with name type 0 and a
        ' PIA call date from the database clock. It then opens it in the party editor.
        Dim p As New cParty(Database, Globals)

        With p.PartyNames.Add
            .PartyNameType = 0
            .LastOrBusinessName = Me.txtLastOrBusinessName.Text.Trim.ToUpper
            .MiddleName = txtMiddleName.Text.Trim.ToUpper
            .FirstName = txtFirstName.Text.Trim.ToUpper
        End With

        p.DOB = CDateFromObj(txtDOB2.Value)
        p.DriversLicenseNumber = txtDriversLicenseNumber.Text.Trim.ToUpper
        p.SSN = txtSSN.Text.Trim.ToUpper
        'Defendant ID Cards do not have Active set to true so cases won't default when being opened.
        p.Active = True

        p.PIACallDate = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime

        Using f As New frmEditParty(p, False, Nothing)
            f.LoadPartyInformation()
            ' On OK, the edited party object is disposed and released, and this form's
            ' `DialogResult` is set to OK.
            If f.ShowDialog() = DialogResult.OK Then
                Dim returnedPartyID = CType(f.Party, cParty).ID
                CType(f.Party, cParty).Dispose()
                f.Party = Nothing
                Me.DialogResult = DialogResult.OK
            End If
        End Using

    End Sub

    Private Sub ug_InitializeRow(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles ug.InitializeRow

        ' Rows with an active process are shown in red when their party type is "DEF". The party
        ' type column is looked up under three names, in order; if none exists, every
        ' active-process row is red. With `AutoSearch`, rows whose outstanding amount is zero or
        ' negative are hidden. An error while reading a row leaves any formatting already applied.
        If e.Row.ListObject IsNot Nothing AndAlso TypeOf e.Row.ListObject Is DataRowView Then
            Dim drv As DataRowView = CType(e.Row.ListObject, DataRowView)

            Try
                If CBoolFromObj(drv("ActiveProcess")) = True Then
                    If drv.Row.Table.Columns.Contains("Party Type") Then
                        If drv("Party Type").ToString = "DEF" Then
                            e.Row.CellAppearance.ForeColor = Color.Red
                        End If
                    ElseIf drv.Row.Table.Columns.Contains("CasePartyType") Then
                        If drv("CasePartyType").ToString = "DEF" Then
                            e.Row.CellAppearance.ForeColor = Color.Red
                        End If
                    ElseIf drv.Row.Table.Columns.Contains("PartyType") Then
                        If drv("PartyType").ToString = "DEF" Then
                            e.Row.CellAppearance.ForeColor = Color.Red
                        End If
                    Else
                        e.Row.CellAppearance.ForeColor = Color.Red
                    End If
                End If
                If Me.AutoSearch = True Then
                    If drv.Row.Table.Columns.Contains("AmountOutstanding") AndAlso CDecFromObj(drv("AmountOutstanding")) <= Decimal.Zero Then
                        e.Row.Hidden = True
                    ElseIf drv.Row.Table.Columns.Contains("Outstanding Amount") AndAlso CDecFromObj(drv("Outstanding Amount")) <= Decimal.Zero Then
                        e.Row.Hidden = True
                    End If
                End If
            Catch ex As Exception

            End Try

        End If

    End Sub


    Sub CheckAndSetupListMode()
        ' List mode puts the Add to List and Done buttons in the positions of OK and Cancel, so
        ' only one pair is visible at a time.
        If ListMode Then
            btnOK.Visible = False
            btnCancel.Visible = False
            btnAddToList.Location = btnOK.Location
            btnDone.Location = btnCancel.Location
            btnAddToList.Visible = True
            btnDone.Visible = True
        Else
            btnOK.Visible = True
            btnCancel.Visible = True
            btnAddToList.Visible = False
            btnDone.Visible = False
        End If
    End Sub

    Private Sub AddCaseToList()

        Application.UseWaitCursor = True
        Dim args As New CaseSearchEventArgs
        Dim caseid As Integer = 0
        Dim sr As SelectedRowsCollection = Me.ug.Selected.Rows
        Dim r As UltraGridRow = Nothing
        ' The loop collects the `CaseID` of every selected row, skipping the case that `Globals`
        ' reports as currently being opened.
        For idx As Integer = sr.Count - 1 To 0 Step -1
            r = sr(idx)
            If r.Selected Then
                caseid = CIntFromObj(r.Cells("CaseID").Value)
                If Globals.OpeningCaseIDRightNow <> caseid Then
                    args.AddCaseId(caseid)
                End If
            End If
        Next idx

        'Case View to Case Events - don't want to open the cases, just to show them
        If _searchMode = frmSearchCase.eSearchMode.Standard Then
            RaiseEvent ShowCases(Me, args)
        Else
            RaiseEvent OpenCases(Me, args)
        End If


        sr.Clear()
        sr = Nothing
        Me.ug.Selected.Rows.Clear()
        Application.UseWaitCursor = False

    End Sub

    Private Sub btnAddToList_Click(sender As Object, e As EventArgs) Handles btnAddToList.Click
        AddCaseToList()
    End Sub

    Private Sub btnDone_Click(sender As Object, e As EventArgs) Handles btnDone.Click
        ' In Standard mode, rows still selected are sent before the form closes with OK.
        If ug.Selected.Rows.Count > 0 AndAlso _searchMode = frmSearchCase.eSearchMode.Standard Then
            AddCaseToList()
        End If
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub utcSearchCase_SelectedTabChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventArgs) Handles utcSearchCase.SelectedTabChanged
        If e.Tab.Key = "searchcasenumber" Then
            FocusOnYearOrCaseNumberTextBox()
        Else
            txtLastOrBusinessName.Focus()
        End If

        ' Switching to the tab whose index equals `AutoSearchType` starts a search when
        ' auto-search is on.
        If AutoSearch AndAlso e.Tab.Index = AutoSearchType Then
            Search()
        End If
    End Sub

    Private Function GetGridLayoutXML() As MemoryStream
        Dim loadedConfig As cUserPreference = Globals.UserPreferences.GetByElementName(SearchGridLayoutKey)

        If loadedConfig IsNot Nothing Then
            ' This returns Nothing when no layout was saved, which the caller's Using accepts.
            ' The caller owns and disposes the stream.
            Return New MemoryStream(System.Text.Encoding.UTF8.GetBytes(loadedConfig.ElementData))
        Else
            Return Nothing
        End If
    End Function

    Private Sub SaveGridLayout()
        ' Nothing is saved while binding or when the grid is empty, so layouts loaded during
        ' `BindResults` are not written back.
        If Not _bLoadingUG AndAlso ug.Rows.Count > 0 Then
            ' Create a grid to get the XML of the layout.
            Dim saveMemStream As MemoryStream = New MemoryStream()
            ' The XML created did not save the ColHidden property.
            ' Added the ColumnSizes PropertyCategory so then the column visibility is saved.
            ug.DisplayLayout.SaveAsXml(saveMemStream, Infragistics.Win.UltraWinGrid.PropertyCategories.All Or Infragistics.Win.UltraWinGrid.PropertyCategories.ColumnSizes)

            ' The stream is rewound so the reader starts from the beginning of the XML just
            ' written.
            saveMemStream.Seek(0, SeekOrigin.Begin)

            Dim strXMLConfig As String = String.Empty
            Using strmRead As New StreamReader(saveMemStream)
                strXMLConfig = strmRead.ReadToEnd()
            End Using

            'Global users preferences now
            Dim saveConfig As cUserPreference = Globals.UserPreferences.GetOrCreatePreference(SearchGridLayoutKey, String.Empty, GetType(String))
            saveConfig.ElementData = strXMLConfig
            saveConfig.Save()
        End If
    End Sub

    Private Sub ug_AfterColPosChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.AfterColPosChangedEventArgs) Handles ug.AfterColPosChanged
        ' Moving a column saves the whole layout immediately.
        SaveGridLayout()
    End Sub
End Class
