' Handles the case fee grid's keyboard, navigation, edit-gating and click events, and routes
' toolbar and add-fees menu commands to dialogs that add, assess, recalculate, waive, lien, report
' on and calculate payoff for case fees. Each data row carries its cCaseFee in UserData, and the
' handlers read it to decide what a cell may do. miPreviousCol and miPreviousRow remember the last
' cell so that RowColChange can tell which way the user moved and whether the row changed.
' mbLoading suppresses navigation during loads, and [ReadOnly] blocks every write action. Most
' dialogs finish with BindData so the grid is rebuilt from CaseFees.
Imports System.Text

Imports FENRIZA.Core
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls

Partial Public Class ucCaseFeesGrid
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

#Region " Class Variables "
    'private variables

#End Region

#Region " Grid Events "

    ''' <summary>
    ''' Opens the fee lookup only when the key pressed while editing matches the DoLookup key taken
    ''' from CourtKeys, the row is a data row at or below Rows.Fixed, and the column is FeeCode.
    ''' Other keys pass through untouched.
    ''' </summary>
    Private Sub fgFees_KeyDownEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyEditEventArgs) Handles fgFees.KeyDownEdit
        Try
            If [ReadOnly] Then Exit Sub
            If e.KeyData = CType(CourtKeys, cBaseCommandMaps).DoLookup AndAlso _
                e.Row >= fgFees.Rows.Fixed AndAlso e.Col = FeeCols.FeeCode Then
                ShowFeesLookup()
            End If
        Catch ex As Exception
            ' Errors are reported through ShowError instead of escaping the grid event.
            ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Skips over cells the user should not land on, judging direction by comparing the new column
    ''' with miPreviousCol. For example, reaching FeeDescription from a lower column index jumps
    ''' forward to FineAmount, or to TotalFee when FineAmount is styled NoCell. Reaching it from a
    ''' higher index jumps back to ChargeCount.
    ''' </summary>
    Private Sub fgFees_RowColChange(ByVal sender As Object, ByVal e As EventArgs) Handles fgFees.RowColChange
        If Not mbLoading Then
            ' Only rows from index 1 down get the skipping and disbursement reload. Row 0 and the
            ' -1 set by HandleDisbursementsChanged fall through and just record the position.
            If fgFees.Row >= 1 Then
                Select Case fgFees.Col
                    Case FeeCols.FeeDescription
                        If miPreviousCol < fgFees.Col Then
                            'going right - go to next column
                            If fgFees.GetCellStyle(fgFees.Row, FeeCols.FineAmount) IsNot Nothing AndAlso fgFees.GetCellStyle(fgFees.Row, FeeCols.FineAmount).Equals(fgFees.Styles.Item("NoCell")) Then
                                fgFees.Select(fgFees.Row, FeeCols.TotalFee)
                            Else
                                fgFees.Select(fgFees.Row, FeeCols.FineAmount)
                            End If
                        Else
                            'going left - go to previous column
                            fgFees.Select(fgFees.Row, FeeCols.ChargeCount)
                        End If
                    Case FeeCols.FineAmount
                        ' FineAmount is passed over only when its style marks it as having no cell
                        ' or as non-editable text. Otherwise the cursor stays on it.
                        If Not mbLoading AndAlso fgFees.GetCellStyle(fgFees.Row, fgFees.Col) IsNot Nothing AndAlso (
                            fgFees.GetCellStyle(fgFees.Row, fgFees.Col).Equals(fgFees.Styles.Item("NoCell")) OrElse
                            fgFees.GetCellStyle(fgFees.Row, fgFees.Col).Equals(fgFees.Styles.Item("NoEditString"))) Then

                            If miPreviousCol < fgFees.Col Then
                                'going right - go to next column
                                fgFees.Select(fgFees.Row, FeeCols.TotalFee)
                            Else
                                'going left - go to previous column
                                fgFees.Select(fgFees.Row, FeeCols.ChargeCount)
                            End If
                        End If
                    ' AmountPaid and AmountOutstanding are never kept as the current cell. Moving
                    ' right goes to EffectiveDate and moving left goes to TotalFee.
                    Case FeeCols.AmountPaid, FeeCols.AmountOutstanding
                        If miPreviousCol < fgFees.Col Then
                            'going right - go to next column
                            fgFees.Select(fgFees.Row, FeeCols.EffectiveDate)
                        Else
                            'going left - go to previous column
                            fgFees.Select(fgFees.Row, FeeCols.TotalFee)
                        End If
                    Case FeeCols.DisburseTo
                        ' A read-only DisburseTo cell is skipped to EffectiveDate whichever way
                        ' the user moved.
                        If fgFees.GetCellStyle(fgFees.Row, FeeCols.DisburseTo) IsNot Nothing AndAlso fgFees.GetCellStyle(fgFees.Row, FeeCols.DisburseTo).Equals(fgFees.Styles.Item("NoEditString")) Then fgFees.Select(fgFees.Row, FeeCols.EffectiveDate)
                End Select

                ' Disbursements reload only when the row changes, so moving between columns of the
                ' same fee does not requery them.
                If miPreviousRow <> fgFees.Row Then
                    'fees with disbursements
                    LoadDisbursements()
                End If
            End If
            ' Reads the column after any redirect above, so the next move is compared against the
            ' cell the grid actually ended on.
            miPreviousCol = fgFees.Col
            miPreviousRow = fgFees.Row
        End If
    End Sub

    ''' <summary>
    ''' Checks run in order: read-only control, tree node rows such as group headers, cells whose
    ''' style marks them non-editable, and finally business rules on the row's cCaseFee. The first
    ''' failing check cancels the edit.
    ''' </summary>
    Private Sub fgFees_StartEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgFees.StartEdit
        If [ReadOnly] Then
            e.Cancel = True
            Exit Sub
        End If
        Try
            If fgFees.Rows(e.Row).IsNode Then
                e.Cancel = True
                Exit Sub
            End If
            If fgFees.GetCellStyle(e.Row, e.Col) IsNot Nothing Then
                If fgFees.GetCellStyle(e.Row, e.Col).Equals(fgFees.Styles.Item("NoCell")) OrElse
                    fgFees.GetCellStyle(e.Row, e.Col).Equals(fgFees.Styles.Item("NoEditCurrency")) OrElse
                    fgFees.GetCellStyle(e.Row, e.Col).Equals(fgFees.Styles.Item("NoEditString")) OrElse
                    fgFees.GetCellStyle(e.Row, e.Col).Equals(fgFees.Styles.Item("DisburseTo")) OrElse
                    fgFees.GetCellStyle(e.Row, e.Col).Equals(fgFees.Styles.Item("NoEditDisburseTo")) Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If

            If fgFees.Rows(e.Row).UserData IsNot Nothing AndAlso TypeOf fgFees.Rows(e.Row).UserData Is cCaseFee Then
                Dim caseFee As cCaseFee = fgFees.Rows(e.Row).UserData
                ' A fee with any payment locks columns 2, 3, 5 and 6 unless it is a drawdown fee.
                ' Because of the ElseIf, a paid fee never reaches the assessed rule. For example,
                ' a fee with AmountPaid 10, Assessed true and DrawdownFee true can still be edited
                ' in column 2.
                If caseFee.AmountPaid > 0 Then
                    Select Case e.Col
                        Case 2, 3, 5, 6
                            If Not caseFee.DrawdownFee Then
                                MessageBox.Show("This fee is partially paid and cannot be modified.", "Fee Cannot Be Modified", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                e.Cancel = True
                                Exit Sub
                            End If
                    End Select
                ElseIf caseFee.Assessed Then
                    ' An assessed fee that has no payment locks only the fee code column. Other
                    ' columns stay editable.
                    Select Case e.Col
                        Case 2 'fee code
                            MessageBox.Show("The fee code cannot be modified when the fee is assessed.  Please un-assess the fee before making modifications.", "Fee Cannot Be Modified", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            e.Cancel = True
                    End Select
                End If
            End If
        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

    Private Sub fgFees_Click(ByVal sender As Object, ByVal e As EventArgs) Handles fgFees.Click
        ' Uses the mouse position, not the selected cell, so the cell that was clicked is the one
        ' updated even if selection did not move.
        Dim row As Integer = fgFees.MouseRow
        Dim col As Integer = fgFees.MouseCol
        ' Only the DisburseTo column is handled. The payee can change only when the fee has a check
        ' with a positive CheckID and neither a check date nor a void date.
        If fgFees.MouseCol = FeeCols.DisburseTo AndAlso row >= 0 AndAlso row < fgFees.Rows.Count Then
            If fgFees.Rows(row).UserData IsNot Nothing AndAlso TypeOf fgFees.Rows(row).UserData Is cCaseFee Then
                Dim oCaseFee As cCaseFee = fgFees.Rows(row).UserData
                If oCaseFee.Check IsNot Nothing AndAlso _
                   oCaseFee.Check.CheckID > 0 AndAlso _
                   oCaseFee.Check.CheckDate = Nothing AndAlso _
                   oCaseFee.Check.VoidDate = Nothing Then
                    Using frm As New frmSearchParty()
                        If frm.ShowDialog() = DialogResult.OK Then
                            oCaseFee.CheckPayeePartyID = frm.Party.PartyID
                            ' The new payee is saved on the fee before UpdateCheckPayee pushes it
                            ' to the check. Only the clicked cell is then refreshed with the
                            ' display name, without a full rebind.
                            oCaseFee.Save()
                            oCaseFee.UpdateCheckPayee()
                            fgFees.Item(row, col) = oCaseFee.CheckPayeePartyDisplayName
                        End If
                    End Using
                End If
                oCaseFee = Nothing
            End If
        End If

    End Sub

#End Region

#Region " Manage Transactions "

    ''' <summary>
    ''' Borrows the fgTransactions control into a temporary dialog. Adding it to the form's Controls
    ''' reparents it, which is why it is put back into Me afterwards.
    ''' </summary>
    Private Sub ShowCaseTransactions()
        'display the transactions cashiering screen
        Using frm As New Form
            ' Saves the size because docking with Fill resizes the grid to the form. The size is
            ' restored after the dialog closes.
            Dim size As Size = fgTransactions.Size
            frm.Text = "Transactions"
            frm.StartPosition = FormStartPosition.CenterScreen
            ' The extra 20 and 40 pixels leave room for the form border and title bar around the
            ' grid.
            frm.Width = fgTransactions.Width + 20
            frm.Height = fgTransactions.Height + 40
            frm.Controls.Add(fgTransactions)
            fgTransactions.Dock = DockStyle.Fill
            frm.ShowDialog()
            fgTransactions.Dock = DockStyle.None
            ' The grid is removed from the form before the Using block disposes it, because
            ' disposing a form also disposes the controls it contains.
            frm.Controls.Remove(fgTransactions)
            fgTransactions.Size = size
            If Not Me.Controls.Contains(fgTransactions) Then Me.Controls.Add(fgTransactions)
        End Using
    End Sub


#End Region

#Region " Case Fees Toolbar "

    ''' <summary>
    ''' Serves both the main tool strip and the add-fees drop-down. Item names are lower-cased, so
    ''' matching ignores case. Every write command exits when [ReadOnly]; the payoff calculator does
    ''' not, since it only reads.
    ''' </summary>
    Private Sub utmMain_ToolClick(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) _
        Handles utmMain.ItemClicked, mnuAddFees.DropDownItemClicked

        Try

            Select Case e.ClickedItem.Name.ToLower
                Case "btntransactions"
                Case "addfee"
                    If [ReadOnly] Then Exit Sub
                    AddFee()
                Case "addfeegroup"
                    If [ReadOnly] Then Exit Sub
                    ShowFeeGroupLookup()
                Case "deleteselectedfee"
                    If [ReadOnly] Then Exit Sub
                    Dim index As Integer = fgFees.Row
                    ' Header rows cannot be deleted, so an index below Rows.Fixed does nothing.
                    If index < fgFees.Rows.Fixed Then Exit Sub
                    DeleteFeeRow(index)
                Case "assessfees"
                    If [ReadOnly] Then Exit Sub

                    Dim olastCharge As cCaseCharge = Nothing
                    ' Defaults the dialog date to today's database server date. The short date
                    ' string round trip drops the time part.
                    Dim eventDate As Date = CDate(CourtGlobal.DataLayer.DataBase.GetCurrentDateTime.ToShortDateString)
                    Dim caseFee As cCaseFee = Nothing

                    ' With a data row selected, the first row in the grid that holds a fee
                    ' supplies PreviewEffectiveDate as the starting date for the calculator.
                    If fgFees.Row >= 1 Then
                        caseFee = fgFees.Rows.Item(fgFees.Row).UserData
                        If olastCharge Is Nothing Then
                            For Each node As C1.Win.C1FlexGrid.Row In fgFees.Rows
                                caseFee = node.UserData
                                If Not caseFee Is Nothing Then
                                    eventDate = caseFee.PreviewEffectiveDate
                                    Exit For
                                End If
                            Next
                        Else
                            eventDate = caseFee.PreviewEffectiveDate
                        End If
                    End If

                    ' On OK, every fee that is not yet assessed and has ParentCaseFeeID 0 is
                    ' marked assessed with the dialog's effective and due dates. Child fees and
                    ' already assessed fees keep their values. The collection is then saved and
                    ' the grid rebound.
                    Dim frm As New frmDueDateCalculator(eventDate, CourtGlobal.Globals)
                    If frm.ShowDialog() = DialogResult.OK Then
                        For Each caseFee In CaseFees
                            If Not caseFee.Assessed AndAlso caseFee.ParentCaseFeeID = 0 Then
                                caseFee.Assessed = True
                                caseFee.EffectiveDate = frm.EffectiveDate
                                caseFee.DueDate = frm.DueDate
                            End If
                        Next
                        CaseFees.Save()
                        BindData()
                    Else
                        Exit Sub
                    End If
                Case "recalculatedisbursements"
                    If [ReadOnly] Then Exit Sub
                    ' Refusals are checked in order: no fee on the row, any payment made, a FeeID
                    ' of 0 or unknown to Globals.Fees, a declined confirmation, and finally a
                    ' cancelled override dialog.
                    Dim caseFee As cCaseFee = GetCaseFeeFromRowIndex(fgFees.Row)
                    If caseFee Is Nothing Then
                        Exit Sub
                    ElseIf caseFee.AmountPaid > 0 Then
                        MessageBox.Show("This fee has already been partially paid and cannot be recalculated.", "Cannot Recalculate Fee", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    ElseIf caseFee.FeeID = 0 OrElse Not CourtGlobal.Globals.Fees.Contains(caseFee.FeeID) Then
                        MessageBox.Show("FeeID " & caseFee.FeeID.ToString & " is not a valid FeeID.  Please select a valid fee to recalculate.", "Cannot Recalculate Fee", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    ElseIf MessageBox.Show("Are you sure you want to recalculate the disbursements for fee " & CourtGlobal.Globals.Fees(caseFee.FeeID).FeeCode & "?", "Recalculate Fee Disbursements", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> System.Windows.Forms.DialogResult.Yes Then
                        Exit Sub
                    Else
                        Dim frm As New frmOverride(caseFee.ToBaseItem(), "Recalculate fee disbursements")
                        If frm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                            ' TotalFee is captured before the disbursements are rebuilt and
                            ' written back afterwards, so the fee amount is unchanged. For
                            ' example, a 150.00 fee is still 150.00 after Recalculate.
                            Dim feeAmount As Decimal = caseFee.TotalFee
                            ' A fee with no disbursements has them created from scratch. Otherwise
                            ' the existing ones are recalculated.
                            If caseFee.CaseFeeDisbursements.Count = 0 Then
                                caseFee.CreateDisbursements(Nothing)
                            Else
                                caseFee.Recalculate(Nothing, "")
                            End If
                            caseFee.TotalFee = feeAmount
                        Else
                            frm.Dispose()
                            Exit Sub
                        End If
                        frm.Dispose()
                    End If
                Case "interest"
                    If [ReadOnly] Then Exit Sub
                    ShowfrmCaseFeeInterest()
                Case "btnpayoffcalculator"
                    ShowPayoffCalculator()
                Case "managewaives"
                    If [ReadOnly] Then Exit Sub
                    ShowManageWaives()
                Case "addstatutefees"
                    If [ReadOnly] Then Exit Sub
                    AddStatuteFees()
                Case "lien"
                    If [ReadOnly] Then Exit Sub
                    ShowManageLiens()
                Case "updatefees"
                    If [ReadOnly] Then Exit Sub
                    ShowUpdateFees()
                Case "btnfeescustomreport"
                    If [ReadOnly] Then Exit Sub
                    RunCustomFeesReport()
            End Select
        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' SelectedFees and SelectedFeesCaseChargeIDs are read as parallel lists. The fee at position i
    ''' gets the charge ID at the same position, and statute fees flagged AutoAssess are added
    ''' already assessed.
    ''' </summary>
    Private Sub AddStatuteFees()
        Using frm As New frmAddStatuteFees(_Case)
            If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                'Add the selectedFees
                Dim oStatuteFee As cStatuteFee = Nothing
                Dim oCasefee As cCaseFee = Nothing
                For i = 0 To frm.SelectedFees.Count - 1
                    oStatuteFee = frm.SelectedFees.Item(i)
                    oCasefee = Me.CaseFees.AddCaseFee(oStatuteFee.FeeID)
                    oCasefee.CaseChargeID = frm.SelectedFeesCaseChargeIDs.Item(i)
                    If oStatuteFee.AutoAssess Then
                        oCasefee.Assessed = True
                    End If
                Next
                BindData()
            End If
        End Using
    End Sub
    ''' <summary>
    ''' The update dialog receives this control's CaseFees collection itself.
    ''' </summary>
    Private Sub ShowUpdateFees()
        Using frm As New frmUpdateFees(Me.CaseFees)
            frm.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Preselects the current fee in the waive dialog, or passes 0 when no fee is current. OK
    ''' commits the waive control's changes and anything else cancels them. The grid is rebound and
    ''' subtotals recomputed in both cases.
    ''' </summary>
    Private Sub ShowManageWaives()
        If ParentCase Is Nothing Then Exit Sub
        Dim selFeeID As Integer = 0
        If CurrentCaseFee IsNot Nothing Then selFeeID = CurrentCaseFee.CaseFeeID
        Using frm As New frmManageWaives(ParentCase, selFeeID, Nothing, Nothing)
            If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                frm.WaiveControl.CommitChanges(False)
            Else
                frm.WaiveControl.CancelChanges()
            End If
        End Using
        BindData()
        SubTotalFees()
    End Sub

    ''' <summary>
    ''' Does nothing without a parent case. The grid is rebound whatever the lien dialog returns.
    ''' </summary>
    Private Sub ShowManageLiens()
        If ParentCase Is Nothing Then Exit Sub

        Using frm As New frmLienJudgement(ParentCase, Nothing, Nothing)
            frm.ShowDialog()
        End Using

        ' The flag is set before BindData, which shows each fee's lien and loads the disbursements
        ' last, so interest disbursements reload after liens may have changed.
        _reloadInterestDisbusrements = True
        BindData()
    End Sub

    Private Sub ShowPayoffCalculator()
        Try
            ' Left at Nothing, which is DateTime.MinValue, when the date dialog is cancelled. The
            ' MinValue test below treats that as a cancel.
            Dim dtDate As Date = Nothing
            Using frm As New frmGetDate("Payoff", CourtGlobal.DataLayer.DataBase.GetCurrentDateTime)
                frm.AllowFutureDates = True
                If frm.ShowDialog() = DialogResult.OK Then
                    dtDate = frm.dtpDate.Value
                End If
            End Using
            If dtDate = System.DateTime.MinValue Then Exit Sub
            ' Only the date parts are compared, so today's date is accepted and only earlier days
            ' are refused.
            If dtDate.Date < CourtGlobal.DataLayer.DataBase.GetCurrentDateTime.Date Then
                MessageBox.Show("The date you have selected is in the past.", "Cannot Perform Calculation", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim totalOutstanding As Decimal = 0
            Dim perdiemrate As Decimal = 0

            totalOutstanding = CaseFees.Payoffamount(dtDate)

            perdiemrate = CaseFees.CurrentPerdiemRate

            Dim sb As New StringBuilder
            sb.AppendLine(String.Format("The payoff amount is {0}", totalOutstanding.ToString("C")))
            sb.AppendLine(String.Format("The current per diem rate is {0}", perdiemrate.ToString))
            ' Shows the payoff minus the assessed amount outstanding now. For example, a payoff of
            ' 1,050.00 against 1,000.00 outstanding shows 50.00. The per diem line above uses
            ' default formatting, not currency.
            sb.AppendLine(String.Format("Difference = {0}", (totalOutstanding - CaseFees.GetTotalAssessedAmountOutstanding()).ToString("C")))

            MessageBox.Show(sb.ToString, "Payoff Amount", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

    Private Sub ShowfrmCaseFeeInterest()
        Try
            ' Requires a fee that has been saved, meaning its CaseFeeID is above 0.
            If CurrentCaseFee Is Nothing OrElse CurrentCaseFee.CaseFeeID <= 0 Then
                MessageBox.Show("Please select a fee.", "Cannot Perform Action", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            Using frm As New frmManageInterest(CurrentCaseFee)
                ' The handler is attached only while the dialog is open, so the grid refreshes as
                ' disbursements change. It is detached before the form is disposed.
                AddHandler frm.DisbursementsChanged, AddressOf HandleDisbursementsChanged
                frm.ShowDialog()
                RemoveHandler frm.DisbursementsChanged, AddressOf HandleDisbursementsChanged
            End Using

            ' Checked after the dialog closes, so any interest changes made in it are reflected in
            ' the warning.
            If CurrentCaseFee.InterestIsOverpaid Then
                Dim sb As New System.Text.StringBuilder
                sb.AppendLine("This fee now has too much paid to interest.")
                sb.AppendLine("The next time this case is opened in the cashier screen a refund payment will automatically be created.")
                MessageBox.Show(sb.ToString, "Interest Is Overpaid", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Forces RowColChange to reload disbursements for the same row. Moving from row 3 to -1
    ''' records miPreviousRow as -1, so returning to row 3 sees a changed row and calls
    ''' LoadDisbursements. The disposal check covers events that arrive after the control has been
    ''' torn down.
    ''' </summary>
    Private Sub HandleDisbursementsChanged(ByVal sender As Object, ByVal e As EventArgs)
        If fgFees.IsDisposed OrElse fgFees.Disposing Then Exit Sub
        Dim nRow As Integer = Me.fgFees.Row
        fgFees.Row = -1
        fgFees.Row = nRow
    End Sub


    ''' <summary>
    ''' Users without the UpdateCaseFees right get no dialog and no message. The dialog works on
    ''' CaseFees directly, and the grid is rebound only on OK.
    ''' </summary>
    Public Sub AddFee()
        If CurrentUser.Rights.CanAccess("UpdateCaseFees") Then
            Using frm As New frmAddFees(CaseFees)
                If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    'Add the selectedFees
                    BindData()
                End If
            End Using
        End If
    End Sub



#End Region

End Class
