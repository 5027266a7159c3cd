' Handles user edits in the fees grid. After a cell is edited, the handler finds the case fee
' object held in that row's UserData, creating one if the row has none. It then checks and applies
' the value according to the column, saves the collection when needed, and rebuilds the subtotals.
' Before focus leaves a row, SaveRow runs, and key presses drive lookup, delete, add, audit and
' wrap-around navigation. Option Compare Text makes every string "=" and "<>" here
' case-insensitive, and Option Strict Off permits the implicit string-to-Date and Object
' conversions used below.
Option Compare Text
Option Strict Off
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Imports System.ComponentModel
Imports FENRIZA.DradaNo
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Common
Imports System.Windows.Forms


Partial Public Class ucCaseFeesGrid
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

    ''' <summary>
    ''' Runs after a cell edit is committed. The value already sits in the grid row, and each column
    ''' case copies it into the case fee through FieldByName, using the column's Name as the field
    ''' name.
    ''' </summary>
    Private Sub fgFees_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgFees.AfterEdit
        ' An empty cell stops processing before the change flag is set, so nothing is written to
        ' the case fee.
        If fgFees.Rows(e.Row)(e.Col) Is Nothing Then _
            Exit Sub

        ' This flag stays True until the end of the method. The rejected assessed and total-fee
        ' edits reset it before exiting early.
        Me.mbChangedOnGrid = True

        Dim lRow As C1.Win.C1FlexGrid.Row = Me.fgFees.Rows(e.Row)
        Dim lCaseFee As cCaseFee = Nothing

        ' A row with no UserData gets a fresh case fee from CaseFees.CreateNew, stored on the row
        ' so later edits to that row reuse the same object.
        If lRow.UserData Is Nothing Then
            lCaseFee = CaseFees.CreateNew()
            lRow.UserData = lCaseFee
        Else
            lCaseFee = CType(lRow.UserData, cCaseFee)
        End If

        Dim lbRefresh As Boolean = False

        ' Columns are matched by index: 2 is the fee code, 12 and 13 are dates, 1 is assessed, 6
        ' is total fee, 5 is fine amount, 18 is disburse to, and 7, 14 and 15 reject manual edits.
        Select Case e.Col
            Case 2
                ' The code is trimmed and upper-cased before lookup, so " abc " is looked up as
                ' "ABC".
                Dim lFeeCode As String = fgFees.Rows(e.Row)(e.Col).ToString.Trim.ToUpper
                Dim lFee As cFee = Globals.Fees.GetByFeeCode(lFeeCode)

                ' If no fee is found, a non-blank code is reported and cleared. A fee that already
                ' had a FeeID has its row redrawn from the object, so the old code reappears.
                ' Nothing is saved.
                If lFee Is Nothing Then
                    'If the user entered a fee code and that fee code didn't get found, then let them know
                    'that this fee code is not valid!
                    If String.IsNullOrWhiteSpace(lFeeCode) = False Then
                        MessageBox.Show(lFeeCode & " is not a valid fee code.  Please press " & CourtKeys.DoLookup.ToString & " to select a valid fee code from the list.", "Invalid Fee Code", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        fgFees.Rows(e.Row)(e.Col) = String.Empty
                    End If

                    If lCaseFee.FeeID > 0 Then
                        'The user cleared the fee code, so refresh the row.
                        RefreshRow(Me.fgFees.Row)
                    End If

                    Exit Sub
                End If

                If lCaseFee IsNot Nothing Then
                    'If it is a restitution fee, then check to make sure that restitution setup (containing the restitution) so that this fee record gets added properly.
                    If Globals.CourtTypes.IsRestitutionFee(lFee.FeeID) = True Then
                        If lCaseFee.Restitution Is Nothing OrElse lCaseFee.RestitutionDetail Is Nothing Then
                            MessageBox.Show("Restitution cannot be added from the fee screen.  Please set up restitution on the charge screen to add restitution to a case.", "Cannot Add Restitution Fee", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Me.fgFees.Rows(e.Row)(e.Col) = String.Empty
                            RefreshRow(Me.fgFees.Row)
                            Exit Sub
                        End If
                    End If 'Restitution fee check.


                    'Check whether it is a fine fee type, and if so, check to see whether
                    'there is a charge associated with this fee or not: if there isn't, then 
                    'try to assign a charge to this fee.
                    If lFee.FeeType = cBaseFee.FeeTypes.Fine AndAlso lFee.EffectiveDateCompareField <> "SentenceEffectiveDate" _
                        AndAlso lCaseFee.ParentCaseFees IsNot Nothing _
                        AndAlso lCaseFee.ParentCaseFees.ParentCase IsNot Nothing _
                        AndAlso lCaseFee.ParentCaseFees.ParentCase.CaseCharges IsNot Nothing _
                        AndAlso lCaseFee.ParentCaseFees.ParentCase.CaseCharges.Count >= 1 _
                        AndAlso lCaseFee.CaseChargeID = 0 Then

                        ' With exactly one charge on the case, that charge is linked without
                        ' asking. With several, the picker reopens after every cancel until a
                        ' charge is chosen, so the user cannot leave without a charge link.
                        If lCaseFee.ParentCaseFees.ParentCase.CaseCharges.Count = 1 Then
                            lCaseFee.CaseChargeID = lCaseFee.ParentCaseFees.ParentCase.CaseCharges.Items(0).CaseChargeID
                        Else
                            Do While lCaseFee.CaseChargeID = 0
                                Using lfrmCaseCharges As New frmCaseCharges(lCaseFee.ParentCaseFees.ParentCase.CaseCharges)
                                    If lfrmCaseCharges.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                                        lCaseFee.CaseChargeID = lfrmCaseCharges.CaseCharge.CaseChargeID
                                    End If
                                End Using
                                If lCaseFee.CaseChargeID = 0 Then
                                    MessageBox.Show("Please select a charge for this fine.", "No Charge Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End If
                            Loop
                        End If
                    End If

                    'handle the setting of the correct interest type and interest rate for the case fee
                    'If the case fee was derived from a court type fee,  then
                    'update the interest type to be the case fee interest type.
                    If Me.ParentCase IsNot Nothing AndAlso Globals.CourtTypeFees.GetByCourtTypeIDFeeID(Me.ParentCase.CourtTypeID, lFee.FeeID) IsNot Nothing Then
                        lCaseFee.InterestType = Globals.CourtTypeFees.GetByCourtTypeIDFeeID(Me.ParentCase.CourtTypeID, lFee.FeeID).InterestType
                        'If there is an interest type, then use the Payment agreement interest rate since
                        'it is shared by both Payment agreements and Payment Plans.
                        If lCaseFee.InterestType > 0 Then
                            lCaseFee.InterestRate = Globals.Settings.PaymentPlanInterestRate
                        End If
                    End If
                    ' FeeID is assigned only after the restitution and charge checks pass, so an
                    ' early exit leaves the previous fee in place.
                    lCaseFee.FeeID = lFee.FeeID

                    ' This branch runs only when the matched fee's own FeeID is 0, because it was
                    ' just copied above. In that case it removes the last entry in CaseFees and
                    ' clears the cell.
                    If lCaseFee.FeeID = 0 Then
                        If lCaseFee.ParentCaseFees IsNot Nothing AndAlso lFee.AllowMultiple = False Then
                            MessageBox.Show(String.Format("Fee Code: {0} not setup to allow multiple entries.", lFee.FeeCode), "Fee Not Added", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            If Me.CaseFees.Count < 1 Then
                                Exit Sub    'There are no fees to get rid of, so exit.
                            End If

                            Me.CaseFees.RemoveAt(Me.CaseFees.Count - 1)
                            Me.fgFees.Rows(e.Row)(e.Col) = String.Empty
                            Exit Sub
                        End If
                    End If

                    'Updated to pull auto assess automatically when selecting each new fee
                    If lCaseFee.Assessed = False Then
                        If lCaseFee.ParentCaseFees IsNot Nothing Then
                            If lCaseFee.ParentCaseFees.ParentCase IsNot Nothing Then
                                Dim lCourtTypeFee As cCourtTypeFee = CType(lCaseFee.ParentCaseFees.ParentCase.CourtType.CourtTypeFees.GetByFeeID(lFee.FeeID), cCourtTypeFee)
                                If lCourtTypeFee IsNot Nothing Then
                                    lCaseFee.Assessed = lCourtTypeFee.AutoAssess
                                End If
                            End If
                        End If
                    End If

                    ' Payment plan fees are handed to the parent case to place on a plan. Every
                    ' other fee type instead adds its related child fees to this collection.
                    If lFee.FeeType = cBaseFee.FeeTypes.PaymentPlan AndAlso Me.ParentCase IsNot Nothing Then
                        'Add to payment plan
                        ParentCase.AddPaymentPlanFeeToAppropriatePaymentPlan(lCaseFee)
                    Else
                        lCaseFee.AddRelatedChildCaseFees(Me.CaseFees)
                    End If
                End If

                ' Cell styles are set per row, so the same column can look and edit differently
                ' depending on the fee type chosen. With drawDown set, restitution and the default
                ' branch leave styles untouched.
                If lFee.FeeType = cBaseFee.FeeTypes.Fine Then
                    Me.fgFees.SetCellStyle(e.Row, FeeCols.FineAmount, "Currency")
                    Me.fgFees.SetCellStyle(e.Row, FeeCols.TotalFee, "Currency")
                ElseIf lFee.FeeType = cBaseFee.FeeTypes.Restitution Then
                    If Me.drawDown = False Then
                        Me.fgFees.SetCellStyle(e.Row, FeeCols.FineAmount, "Count")
                        Me.fgFees.SetCellStyle(e.Row, FeeCols.TotalFee, "NoEditCurrency")
                    End If
                ElseIf lFee.FeeType = cBaseFee.FeeTypes.PaymentAgreement Then
                    Me.fgFees.SetCellStyle(e.Row, FeeCols.TotalFee, "CurrencyDeposit")
                    Me.fgFees.SetCellStyle(e.Row, FeeCols.AmountPaid, "NoEditCurrencyDeposit")
                    Me.fgFees.SetCellStyle(e.Row, FeeCols.AmountOutstanding, "NoEditCurrencyDeposit")
                ElseIf lFee.FeeType = cBaseFee.FeeTypes.Drawdown Then
                    Me.fgFees.SetCellStyle(e.Row, FeeCols.TotalFee, "CurrencyDrawdown")
                    Me.fgFees.SetCellStyle(e.Row, FeeCols.AmountPaid, "NoEditCurrencyDrawdown")
                    Me.fgFees.SetCellStyle(e.Row, FeeCols.AmountOutstanding, "NoEditCurrencyDrawdown")
                ElseIf lFee.FeeType = cBaseFee.FeeTypes.Voucher Then
                    Me.fgFees.SetCellStyle(e.Row, FeeCols.FineAmount, "NoCell")
                    Me.fgFees.SetCellStyle(e.Row, FeeCols.TotalFee, "CurrencyDrawdown")
                    Me.fgFees.SetCellStyle(e.Row, FeeCols.AmountPaid, "NoEditCurrencyDrawdown")
                    Me.fgFees.SetCellStyle(e.Row, FeeCols.AmountOutstanding, "NoEditCurrencyDrawdown")
                    Me.fgFees.SetCellStyle(e.Row, FeeCols.DisburseTo, "DisburseTo")

                ElseIf lFee.FeeType = cBaseFee.FeeTypes.Arrest Then
                    Me.fgFees.SetCellStyle(e.Row, FeeCols.FineAmount, "Count")
                    Me.fgFees.SetCellStyle(e.Row, FeeCols.TotalFee, "CurrencyDrawdown")
                    Me.fgFees.SetCellStyle(e.Row, FeeCols.AmountPaid, "NoEditCurrencyDrawdown")
                    Me.fgFees.SetCellStyle(e.Row, FeeCols.AmountOutstanding, "NoEditCurrencyDrawdown")
                Else
                    If Me.drawDown = False Then
                        Me.fgFees.SetCellStyle(e.Row, FeeCols.FineAmount, "NoCell")
                    End If
                End If

                ' Column 2 never sets lbRefresh, so choosing a fee code does not save the
                ' collection here.
                If Me.drawDown = False Then
                    'Refresh the row, so that subtotals can be recalculated.
                    RefreshRow(e.Row)
                End If

            Case 12, 13
                ' Comparing a Date with Nothing compares it with Date.MinValue. A cleared date
                ' therefore stores MinValue and blanks the cell. Any other value is stored and
                ' redisplayed as two-digit month, two-digit day and four-digit year.
                If CDate(fgFees.Rows(e.Row)(e.Col)) = Nothing Then
                    lCaseFee.FieldByName(fgFees.Cols(e.Col).Name) = Date.MinValue
                    lRow(e.Col) = String.Empty
                Else
                    lCaseFee.FieldByName(fgFees.Cols(e.Col).Name) = CType(lRow(e.Col), Date)
                    lRow(e.Col) = CType(lRow(e.Col), Date).ToString("MM/dd/yyyy")
                End If
                lbRefresh = True

            Case 1    'Assessed
                'Only allow unassessment if the user has the permission to do so.
                If lCaseFee.Assessed = True AndAlso CurrentUser.Rights.CanAccess("UnassessFees") = False Then
                    lRow(e.Col) = True
                    MessageBox.Show("You do not have the permissions to unassess this fee.", "Cannot Unassess Fee", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                    Me.mbChangedOnGrid = False
                    Exit Sub
                End If

                ' Unchecking a fee with any amount paid is refused, except for drawdown, arrest
                ' and voucher fees, which may be unassessed at any time.
                If CBool(lRow(e.Col)) = False AndAlso lCaseFee.AmountPaid > 0 Then
                    'Only allow certain kinds of fees to be unassessed
                    Select Case lCaseFee.Fee.FeeType
                        Case cBaseFee.FeeTypes.Drawdown, cBaseFee.FeeTypes.Arrest, cBaseFee.FeeTypes.Voucher
                            'These fee types let the user unassess whenever they want
                        Case Else
                            lRow(e.Col) = True
                            MessageBox.Show("Fees that have been paid cannot be unassessed.", "Cannot Unassess Fee", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            e.Cancel = True
                            Me.mbChangedOnGrid = False
                            Exit Sub
                    End Select
                End If


                lCaseFee.FieldByName(fgFees.Cols(e.Col).Name) = lRow(e.Col)

                ' An unassessed fee loses both dates. Assessing the fee in row 1 opens the
                ' due-date calculator. Assessing in any later row copies unset dates from the fee
                ' in the row above.
                If lCaseFee.Assessed = False Then
                    lCaseFee.EffectiveDate = Nothing
                    lCaseFee.DueDate = Nothing
                ElseIf e.Row = 1 Then
                    'If the Effective Date has not been set yet, then open the Due Date Calculator
                    'to determine its value.
                    If lCaseFee.EffectiveDate = Nothing Then
                        Dim lCaseCharge As cCaseCharge = Nothing
                        ' ToShortDateString drops the time, and Option Strict Off converts the
                        ' string back to a Date. The result is today's database date at midnight,
                        ' used when no linked charge supplies a sentence effective date.
                        Dim lSentencingOrderDate As Date = DataLayer.DataBase.GetCurrentDateTime.ToShortDateString
                        ' The charge is looked up only if the fee has a non-zero CaseChargeID that
                        ' the parent case still contains.
                        If lCaseFee IsNot Nothing AndAlso lCaseFee.CaseChargeID <> 0 AndAlso lCaseFee.ParentCaseFees.ParentCase.CaseCharges.Contains(lCaseFee.CaseChargeID) Then
                            lCaseCharge = lCaseFee.ParentCaseFees.ParentCase.CaseCharges(lCaseFee.CaseChargeID)
                        End If
                        If lCaseFee IsNot Nothing AndAlso lCaseCharge IsNot Nothing AndAlso lCaseCharge.SentenceEffectiveDate <> Nothing Then
                            lSentencingOrderDate = lCaseCharge.SentenceEffectiveDate
                        End If
                        ' Dates change only when the calculator returns OK. Cancelling leaves them
                        ' unset, and the fee stays assessed.
                        Using lfrmDueDateCalculator As New frmDueDateCalculator(lSentencingOrderDate, Globals)
                        If lfrmDueDateCalculator.ShowDialog = DialogResult.OK Then
                            lCaseFee.EffectiveDate = lfrmDueDateCalculator.EffectiveDate
                            lCaseFee.DueDate = lfrmDueDateCalculator.DueDate
                        End If
                        End Using
                    End If
                Else


                    ' Copying works only if the row above holds a case fee, and only fills dates
                    ' that are still unset on this fee, so existing dates are never replaced.
                    Dim lPreviousCaseFee As cCaseFee = DirectCast(Me.fgFees.Rows(e.Row - 1).UserData, cCaseFee)
                    If Not lPreviousCaseFee Is Nothing Then
                        'If the Effective Date has not been set yet, then use the previous case fee effective date.
                        If lCaseFee.EffectiveDate = Nothing AndAlso lPreviousCaseFee.EffectiveDate <> Nothing Then
                            lCaseFee.EffectiveDate = lPreviousCaseFee.EffectiveDate
                        End If

                        'Set the due date to be equal to the previous case fee due date.
                        If lCaseFee.DueDate = Nothing AndAlso lPreviousCaseFee.DueDate <> Nothing Then
                            lCaseFee.DueDate = lPreviousCaseFee.DueDate
                        End If
                    End If

                End If

                lbRefresh = True
                'Refresh the row, so that subtotal is recalculated.
                RefreshRow(e.Row)

            Case 6
                ' Re-entering the same amount exits at once. For example, typing 50 over a
                ' TotalFee of 50 causes no save or refresh.
                If CDec(lRow(e.Col)) = lCaseFee.TotalFee Then
                    Exit Sub
                End If

                ' Once any payment or waiver exists, the total is locked. Drawdown fees are the
                ' exception and stay editable.
                If lCaseFee.AmountPaid > 0 OrElse lCaseFee.WaivedAmount > 0 Then
                    If Not lCaseFee.DrawdownFee Then
                        lRow(e.Col) = lCaseFee.TotalFee
                        MessageBox.Show("Total fee cannot be changed after a payment has been applied or has been waived.", "Cannot Edit Total Fee", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        e.Cancel = True
                        Me.mbChangedOnGrid = False
                        Exit Sub
                    End If
                End If

                lCaseFee.FieldByName(fgFees.Cols(e.Col).Name) = lRow(e.Col)
                lbRefresh = True
                'Refresh the row, so that subtotal is recalculated.
                RefreshRow(e.Row)

                ' BindData rebuilds the grid, so the row and column are captured first and
                ' selected again afterwards, keeping the edit position on drawdown fees.
                If lCaseFee.DrawdownFee Then
                    'If we refresh the current row, but we are editing a drawdown fee, then make sure that
                    'the edit cell gets reset properly.
                    Dim row As Integer = e.Row
                    Dim col As Integer = e.Col
                    BindData()
                    Me.fgFees.Select(row, col)
                End If

                ' The voucher's Disburse To cell stays editable only while its check exists with
                ' neither a check date nor a void date.
                If lCaseFee.Fee.FeeType = cBaseFee.FeeTypes.Voucher Then
                    'Update disburse to column based on whether this is a new fee
                    If lCaseFee.Check IsNot Nothing AndAlso lCaseFee.Check.CheckDate = Nothing AndAlso lCaseFee.Check.VoidDate = Nothing Then
                        Me.fgFees.SetCellStyle(e.Row, FeeCols.DisburseTo, "DisburseTo")
                    Else
                        Me.fgFees.SetCellStyle(e.Row, FeeCols.DisburseTo, "NoEditDisburseTo")
                    End If
                End If

            ' Setting Cancel here rejects the typed value for these columns.
            Case 14
                'family name string is filled in in with a click, so disable changing it
                'by a manual change.
                e.Cancel = True
            Case 15
                e.Cancel = True
            Case 7
                e.Cancel = True
            Case 5
                ' A fine amount needs a charge link. With no charges the edit is blocked. With one
                ' charge, the edit is blocked if another fee already references that charge, and
                ' otherwise the charge is linked. With several, the picker is shown once, and
                ' cancelling it still writes the amount with no charge.
                If lCaseFee.Fee.FeeType = cBaseFee.FeeTypes.Fine AndAlso lCaseFee.CaseChargeID = 0 AndAlso CaseFees.ParentCase IsNot Nothing AndAlso CaseFees.ParentCase.CaseCharges IsNot Nothing Then
                    Dim lTotalCharges As Integer = CaseFees.ParentCase.CaseCharges.Count
                    Select Case lTotalCharges
                        Case 0
                            MessageBox.Show("There are no charges on this case.  Please add a charge before setting a fine amount.", "No Charges On Case", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            e.Cancel = True
                            Exit Sub
                        Case 1
                            If CaseFees.GetByCaseChargeID(CaseFees.ParentCase.CaseCharges.Items(0).CaseChargeID) IsNot Nothing Then
                                MessageBox.Show("The charge on this case is already referencing a fine amount.", "Cannot Set Fine Amount", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                e.Cancel = True
                                Exit Sub
                            Else
                                lCaseFee.CaseChargeID = CaseFees.ParentCase.CaseCharges.Items(0).CaseChargeID
                            End If

                        Case Else
                            Using lfrmCaseCharges As New frmCaseCharges(CaseFees.ParentCase.CaseCharges)
                                If lfrmCaseCharges.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                                    lCaseFee.CaseChargeID = lfrmCaseCharges.CaseCharge.CaseChargeID
                                End If
                            End Using
                    End Select
                End If

                lCaseFee.FieldByName(fgFees.Cols(e.Col).Name) = lRow(e.Col)
                lbRefresh = True
                'Refresh the row, so that subtotal is recalculated.
                RefreshRow(e.Row)

            ' Disburse To edits are not written to the case fee here, and lbRefresh stays False.
            Case 18    'Disburse To
            ' Every other column is written straight through FieldByName and triggers a save.
            Case Else
                lCaseFee.FieldByName(fgFees.Cols(e.Col).Name) = lRow(e.Col)
                lbRefresh = True
                'Refresh the row, so that subtotal is recalculated.
                RefreshRow(e.Row)
        End Select

        ' Related child fees are updated before the save so that they are saved in the same pass.
        ' The collection and the control are then refreshed from the saved state.
        If lbRefresh Then
            lCaseFee.UpdateRelatedChildCaseFees()
            Me.CaseFees.Save()
            Me.CaseFees.Refresh()
            Me.Refresh()
        End If

        ' These run after every edit that reaches this point, including fee-code and Disburse To
        ' edits that skipped the save.
        Me.AddEditRow()
        Me.SubTotalFees()

        ' The edited cell is selected again because refreshes and rebinding can move the
        ' selection.
        If Me.fgFees.Rows.Count > 0 Then
            Me.fgFees.Select(e.Row, e.Col)
        End If

        Me.mbChangedOnGrid = False


    End Sub

    ''' <summary>
    ''' A missing value counts as valid. Any other value passes only if its text parses as a Decimal
    ''' under the current culture, so "12.5" returns True and "abc" returns False.
    ''' </summary>
    Private Function ValidateLienPercentage(ByVal pvalue As Object) As Boolean
        If pvalue IsNot Nothing Then
            Dim RateValue As Decimal = 0
            'validate whether value is numeric before setting
            If Decimal.TryParse(pvalue.ToString, RateValue) = False Then
                Return False
            Else
                Return True
            End If
        Else
            Return True
        End If

    End Function


    ''' <summary>
    ''' Processes the data in the grid row prior to losing focus from
    ''' the row
    ''' </summary>
    Private Sub fgFees_BeforeRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgFees.BeforeRowColChange
        ' Any exception from SaveRow is shown to the user and not rethrown, and the row change is
        ' not cancelled.
        Try
            SaveRow()
        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

    Private Sub fgFees_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgFees.KeyDown
        Try
            ' Without write access, or when the control is read-only, every key is ignored,
            ' including the wrap-around navigation below.
            If Me.ReadOnly = True Then
                Exit Sub
            End If

            If CurrentUser.Rights.CanAccess("UpdateCaseFees") = False Then
                Exit Sub
            End If

            Dim mRow As Integer = Me.fgFees.Row
            Dim mCol As Integer = Me.fgFees.Col

            Select Case e.KeyData
                Case CourtKeys.DoLookup
                    ' The lookup opens only on a data row whose case fee exists, is unpaid and is
                    ' unassessed. A row with no case fee yet never opens it. The key is marked
                    ' handled in every case.
                    If mRow >= Me.fgFees.Rows.Fixed Then
                        If DirectCast(Me.fgFees.Rows(fgFees.Row).UserData, cCaseFee) Is Nothing OrElse (DirectCast(Me.fgFees.Rows(fgFees.Row).UserData, cCaseFee) IsNot Nothing AndAlso DirectCast(Me.fgFees.Rows(fgFees.Row).UserData, cCaseFee).AmountPaid = 0) Then
                            If DirectCast(Me.fgFees.Rows(fgFees.Row).UserData, cCaseFee) IsNot Nothing AndAlso DirectCast(Me.fgFees.Rows(fgFees.Row).UserData, cCaseFee).Assessed = False Then
                                Me.ShowFeesLookup()
                            End If
                        End If
                    End If

                    e.Handled = True

                ' Deleting a row requires the DeleteUnassessedFees right.
                Case CourtKeys.DeleteRow
                    If Me.ReadOnly = False Then
                        If CurrentUser.Rights.CanAccess("DeleteUnassessedFees") = True Then
                            Me.DeleteFeeRow(mRow)
                        Else
                            MessageBox.Show("You do not have the permissions to unassess this fee.", "Cannot Unassess Fee", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                    End If
                Case CourtKeys.AddRow
                    If Me.ReadOnly = False Then
                        AddFee()
                    End If
                ' KeyData carries modifier bits, so this case matches only plain Tab. Moving right
                ' from column 13 wraps to column 1 of the next row, or back to row 1 from the last
                ' row.
                Case Keys.Right, Keys.Tab
                    If mCol = 13 Then
                        If mRow = Me.fgFees.Rows.Count - 1 Then
                            Me.fgFees.Select(1, 1)
                        Else
                            Me.fgFees.Select(mRow + 1, 1)
                        End If
                        e.Handled = True
                    End If

                ' Shift+Tab arrives as Tab plus the Shift bit, which is matched here. Moving left
                ' from column 1 goes to column 13 of the row above, but only from row 2 onward;
                ' elsewhere the grid's default handling applies.
                Case Keys.Left, Keys.Tab + Keys.Shift
                    If mCol = 1 AndAlso mRow >= 2 Then
                        Me.fgFees.Select(Me.fgFees.Row - 1, 13)
                        e.Handled = True
                    End If
                Case CourtKeys.ViewAudit
                    ShowActiveCellAudit()
                Case CourtKeys.FieldInfo
                    ShowActiveCellFieldInfo()
                Case CourtKeys.StartEdit
                    ' The start-edit key is turned into a Tab keystroke, and the original key
                    ' press is suppressed so that it is not also processed.
                    SendKeys.Send("{Tab}")
                    e.SuppressKeyPress = True
            End Select
        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

End Class
