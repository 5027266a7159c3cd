' Binds the case-fee grid to its data: each grid row carries its case fee in the row's UserData,
' and RefreshRow paints the cell values and per-cell styles from that object, creating a new case
' fee for a row that has none. Choosing a fee in ShowFeesLookup writes to that row's case fee,
' saves it, then repaints the row and calls AddEditRow. SaveControl calls SaveRow before the base
' save so the selected row is kept. ShowFeeGroupLookup can delete fees before adding a whole
' group, then rebinds and recalculates the totals. The mbSaving flag is shared: SaveRow raises it
' around a save, and SubTotalFees does nothing while it is set.
Imports FENRIZA.Court.Business
Imports System.Security.Permissions
Imports FENRIZA.DradaNo
Imports C1.Win.C1FlexGrid
Imports FENRIZALib
Imports FENRIZA.Court.Enums
Imports CourtControls

Partial Public Class ucCaseFeesGrid
    Inherits FENRIZABaseCollectionUC

#Region "Private Variables"


#End Region

#Region " Windows Controls and Designer Code "

#End Region

#Region " Private Functions "

    ''' <summary>
    ''' Paints one row of fgFees from its case fee. A row with no UserData gets a new case fee from
    ''' CaseFees.CreateNew, so refreshing a blank row also binds it. The cell style set for each
    ''' column decides whether that cell can be edited.
    ''' </summary>
    Public Sub RefreshRow(ByVal piRow As Integer)
        Dim lRow As C1.Win.C1FlexGrid.Row = fgFees.Rows(piRow)
        Dim loCaseFee As cCaseFee = Nothing
        If lRow.UserData Is Nothing Then
            loCaseFee = CaseFees.CreateNew
            lRow.UserData = loCaseFee
        Else
            loCaseFee = CType(lRow.UserData, cCaseFee)
        End If

        ' Column 0 holds the row number with a period, so row 3 shows "3.".
        lRow(0) = piRow.ToString & "."

        Dim loFee As cFee = Nothing

        With loCaseFee
            ' If the fee ID is not in Globals.Fees, the code and description are blank and loFee
            ' stays Nothing. That later gives FineAmount the Currency style and TotalFee the
            ' NoEditCurrency style.
            If Globals.Fees.Contains(.FeeID) Then
                loFee = Globals.Fees(.FeeID)
                lRow(FeeCols.FeeCode) = loFee.FeeCode()
                lRow(FeeCols.FeeDescription) = loFee.FeeShortDescription()
            Else
                lRow(FeeCols.FeeCode) = String.Empty
                lRow(FeeCols.FeeDescription) = String.Empty
            End If

            fgFees.SetCellStyle(lRow.Index, FeeCols.FeeCode, "FeeCode")
            ' A charge ID of zero means no charge is linked. The charge cell takes the ChargeCount
            ' style only when the case has charges; otherwise it gets NoCell.
            If .CaseChargeID = 0 Then
                lRow(FeeCols.ChargeCount) = 0
                lRow(FeeCols.ChargeDescription) = ""
                If Me._Case.CaseCharges.Count() > 0 Then
                    fgFees.SetCellStyle(lRow.Index, FeeCols.ChargeCount, "ChargeCount")
                Else
                    fgFees.SetCellStyle(lRow.Index, FeeCols.ChargeCount, "NoCell")
                End If
            Else
                Dim loCharge As cCaseCharge = Nothing
                ' If any link in this chain is Nothing, or the charge ID is not in the case's
                ' charges, loCharge stays Nothing. The row then shows 0 with a blank description,
                ' but keeps the ChargeCount style.
                If Not Me.CaseFees Is Nothing AndAlso Not Me.CaseFees.ParentCase Is Nothing AndAlso _
                   Not Me.CaseFees.ParentCase.CaseCharges Is Nothing AndAlso _
                   Me.CaseFees.ParentCase.CaseCharges.Contains(.CaseChargeID) Then

                    loCharge = Me.CaseFees.ParentCase.CaseCharges.Item(.CaseChargeID)
                End If
                If loCharge Is Nothing Then
                    lRow(FeeCols.ChargeCount) = 0
                    fgFees.SetCellStyle(lRow.Index, FeeCols.ChargeCount, "ChargeCount")
                    lRow(FeeCols.ChargeDescription) = ""
                Else
                    lRow(FeeCols.ChargeCount) = loCharge.CaseChargeID
                    fgFees.SetCellStyle(lRow.Index, FeeCols.ChargeCount, "ChargeCount")
                    ' The description stays empty when the charge has no current phase statute.
                    lRow(FeeCols.ChargeDescription) = If(loCharge.CurrentPhaseStatute IsNot Nothing,
                        loCharge.CurrentPhaseStatute.UserDefinedCodeAndDescription, "")
                End If

            End If

            fgFees.SetCellStyle(lRow.Index, FeeCols.FeeDescription, "NoEditString")

            ' FineAmount style depends on fee type. Monetary or unknown fees get Currency, and
            ' Count or Other get Count. Rate gets NoEditCurrency, and any other type gets NoCell.
            If loFee Is Nothing OrElse loFee.FeeType = cFee.eFeeTypes.Monetary Then
                fgFees.SetCellStyle(lRow.Index, FeeCols.FineAmount, "Currency")
            ElseIf loFee.FeeType = cFee.eFeeTypes.Count OrElse loFee.FeeType = cFee.eFeeTypes.Other Then
                fgFees.SetCellStyle(lRow.Index, FeeCols.FineAmount, "Count")
            Else
                If loFee.FeeType = cFee.eFeeTypes.Rate Then
                    fgFees.SetCellStyle(lRow.Index, FeeCols.FineAmount, "NoEditCurrency")
                Else
                    fgFees.SetCellStyle(lRow.Index, FeeCols.FineAmount, "NoCell")
                End If
            End If

            lRow(FeeCols.FineAmount) = .BaseFineAmount

            ' Rows with a restitution detail ID above zero show the restitution total as
            ' read-only. All other rows show TotalFee.
            If .RestitutionDetailID <= 0 Then
                ' When drawDown is set and the fee is known and not Restitution, the total is
                ' negated, so a TotalFee of 50 shows -50. Restitution fees, and case fees whose
                ' Fee is Nothing, keep their sign.
                lRow(FeeCols.TotalFee) = .TotalFee * If(drawDown AndAlso Not .Fee Is Nothing AndAlso .Fee.FeeType <> cFee.eFeeTypes.Restitution, -1, 1)

                ' Count fees and unknown fees cannot be edited. For the rest, DepositFee is
                ' checked before DrawdownFee, so a fee flagged as both gets the deposit style.
                If loFee Is Nothing OrElse loFee.FeeType = cFee.eFeeTypes.Count Then
                    fgFees.SetCellStyle(lRow.Index, FeeCols.TotalFee, "NoEditCurrency")
                Else
                    If .DepositFee Then
                        fgFees.SetCellStyle(lRow.Index, FeeCols.TotalFee, "CurrencyDeposit")
                    ElseIf .DrawdownFee Then
                        fgFees.SetCellStyle(lRow.Index, FeeCols.TotalFee, "CurrencyDrawdown")
                    Else
                        fgFees.SetCellStyle(lRow.Index, FeeCols.TotalFee, "Currency")
                    End If
                End If
            Else
                lRow(FeeCols.TotalFee) = .RestitutionTotalFee
                fgFees.SetCellStyle(lRow.Index, FeeCols.TotalFee, "NoEditCurrency")
            End If

            lRow(FeeCols.InterestDue) = .InterestAccrued
            fgFees.SetCellStyle(lRow.Index, FeeCols.InterestDue, "NoEditCurrency")

            lRow(FeeCols.WaivedAmount) = .WaivedAmount
            fgFees.SetCellStyle(lRow.Index, FeeCols.WaivedAmount, "NoEditCurrency")

            If .RestitutionDetailID <= 0 Then
                ' Paid shows principal plus interest with the same sign rule as the total. A fee
                ' with 40 paid and 5 interest shows -45 under drawDown for a non-restitution fee.
                lRow(FeeCols.AmountPaid) = (.AmountPaid + .InterestPaid) * If(drawDown AndAlso Not .Fee Is Nothing AndAlso .Fee.FeeType <> cFee.eFeeTypes.Restitution, -1, 1)
            Else
                lRow(FeeCols.AmountPaid) = (.RestitutionAmountPaid + .InterestPaid) * If(drawDown AndAlso Not .Fee Is Nothing AndAlso .Fee.FeeType <> cFee.eFeeTypes.Restitution, -1, 1)
            End If
            ' The same deposit-before-drawdown order picks the paid and outstanding styles below.
            If .DepositFee Then
                fgFees.SetCellStyle(lRow.Index, FeeCols.AmountPaid, "NoEditCurrencyDeposit")
            ElseIf .DrawdownFee Then
                fgFees.SetCellStyle(lRow.Index, FeeCols.AmountPaid, "NoEditCurrencyDrawdown")
            Else
                fgFees.SetCellStyle(lRow.Index, FeeCols.AmountPaid, "NoEditCurrency")
            End If

            ' SetAmountOutstanding runs before the outstanding amount is read, so the column shows
            ' the value as it stands after that call.
            .SetAmountOutstanding()
            If .RestitutionDetailID <= 0 Then
                lRow(FeeCols.AmountOutstanding) = .AmountOutstanding
            Else
                lRow(FeeCols.AmountOutstanding) = .RestitutionAmountOutstanding
            End If
            If .DepositFee Then
                fgFees.SetCellStyle(lRow.Index, FeeCols.AmountOutstanding, "NoEditCurrencyDeposit")
            ElseIf .DrawdownFee Then
                fgFees.SetCellStyle(lRow.Index, FeeCols.AmountOutstanding, "NoEditCurrencyDrawdown")
            Else
                fgFees.SetCellStyle(lRow.Index, FeeCols.AmountOutstanding, "NoEditCurrency")
            End If

            lRow(FeeCols.Assessed) = .Assessed
            fgFees.SetCellStyle(lRow.Index, FeeCols.Assessed, "Boolean")

            ' Effective date becomes read-only only when three things hold: the fee is assessed,
            ' the user has the "AssessedCaseFeeEffectiveDateReadOnly" right, and the user's role
            ' is found and not named "Administrator". An Administrator, or a user whose role is
            ' not found, keeps it editable.
            If .Assessed AndAlso CurrentUser.Rights.CanAccess("AssessedCaseFeeEffectiveDateReadOnly") Then
                If Not Globals.Roles.GetByRoleID(CurrentUser.RoleID) Is Nothing AndAlso Globals.Roles.GetByRoleID(CurrentUser.RoleID).RoleName <> "Administrator" Then
                    fgFees.SetCellStyle(lRow.Index, FeeCols.EffectiveDate, "EffectiveDateReadOnly")
                Else
                    fgFees.SetCellStyle(lRow.Index, FeeCols.EffectiveDate, "EffectiveDate")
                End If

            Else
                fgFees.SetCellStyle(lRow.Index, FeeCols.EffectiveDate, "EffectiveDate")
            End If
            ' Date.MinValue stands for no date and shows an empty cell. Other dates use
            ' MM/dd/yyyy.
            If .EffectiveDate = Date.MinValue Then
                lRow(FeeCols.EffectiveDate) = String.Empty
            Else
                lRow(FeeCols.EffectiveDate) = .EffectiveDate.ToString("MM/dd/yyyy")
            End If

            fgFees.SetCellStyle(lRow.Index, FeeCols.DueDate, "DueDate")
            If .DueDate = Date.MinValue Then
                lRow(FeeCols.DueDate) = String.Empty
            Else
                lRow(FeeCols.DueDate) = .DueDate.ToString("MM/dd/yyyy")
            End If

            fgFees.SetCellStyle(lRow.Index, FeeCols.LienDate, "NoEditDate")
            If .LienDate = Date.MinValue Then
                lRow(FeeCols.LienDate) = String.Empty
            Else
                lRow(FeeCols.LienDate) = .LienDate.ToString("MM/dd/yyyy")
            End If

            ' A zero lien percentage shows an empty cell rather than 0.
            If .LienPercentage = 0 Then
                lRow(FeeCols.LienPercentage) = Nothing
            Else
                lRow(FeeCols.LienPercentage) = .LienPercentage
            End If
            fgFees.SetCellStyle(lRow.Index, FeeCols.LienPercentage, "NoEditPercentage")

            fgFees.SetCellStyle(lRow.Index, FeeCols.LienAmount, "NoEditCurrency")

            lRow(FeeCols.LienAmount) = .LienAmount

            lRow(FeeCols.FeeCategory) = If(.Fee IsNot Nothing, _
                .Fee.FeeCategory(), "")



            ' DisburseTo is filled only when the column is visible and the fee is a disbursement
            ' fee. If the case fee has no check with an ID above zero, the cell text is left as it
            ' was and only the style changes.
            If fgFees.Cols(FeeCols.DisburseTo).Visible AndAlso loCaseFee.DisbursementFee Then
                If Not loCaseFee.Check Is Nothing AndAlso loCaseFee.Check.CheckID > 0 Then
                    If loCaseFee.CheckPayeePartyID = 0 Then
                        lRow(FeeCols.DisburseTo) = "Select Disburse To Party"
                    Else
                        lRow(FeeCols.DisburseTo) = .CheckPayeePartyDisplayName
                    End If
                End If
                ' The payee can be edited only while the check has neither a check date nor a void
                ' date. Once printed or voided, the cell is read-only.
                If Not loCaseFee.Check Is Nothing AndAlso loCaseFee.Check.CheckID > 0 AndAlso loCaseFee.Check.CheckDate = Date.MinValue AndAlso loCaseFee.Check.VoidDate = Date.MinValue Then
                    fgFees.SetCellStyle(lRow.Index, FeeCols.DisburseTo, "DisburseTo")
                Else
                    fgFees.SetCellStyle(lRow.Index, FeeCols.DisburseTo, "NoEditString")
                End If
                If Not loCaseFee.Check Is Nothing AndAlso loCaseFee.Check.CheckID > 0 Then
                    ' Adds the check status after " - ", which gives a payee name or the selection
                    ' prompt, then " - ", then the status.
                    lRow(FeeCols.DisburseTo) = lRow(FeeCols.DisburseTo).ToString & " - " & loCaseFee.Check.Status.ToString
                End If
            Else
                fgFees.SetCellStyle(lRow.Index, FeeCols.DisburseTo, "NoEditString")
            End If

        End With
    End Sub

    ''' <summary>
    ''' Saves the selected grid row first, so its case fee is saved before the base control's save
    ''' runs.
    ''' </summary>
    Protected Overrides Function SaveControl() As Integer
        'save selected row
        SaveRow()
        Return MyBase.SaveControl()
    End Function

    Private Sub SaveRow()
        ' Nothing is saved when the control is read-only or the grid is already disposed.
        If [ReadOnly] OrElse fgFees.IsDisposed Then
            Exit Sub
        End If
        Try
            Dim lRow As C1.Win.C1FlexGrid.Row

            'this prevents saving of a blank case fee if no case fee is present in the grid for a case

            If fgFees.Row < 1 OrElse fgFees.Row >= fgFees.Rows.Count - 1 OrElse fgFees.Rows.Count <= 1 Then
                Return
            End If

            ' Passing the guard above means the selected row is neither row 0 nor the last row,
            ' and the grid has more than one row.
            lRow = fgFees.Rows(fgFees.Row)
            ' Node rows in the grid are skipped and no case fee is saved for them.
            If lRow.IsNode Then
                Return
            End If
            If lRow(fgFees.Col) Is Nothing Then
                'there are no fees on grid and user clicks on save button
                Return
            End If

            Dim loCaseFee As cCaseFee = Nothing
            If lRow.UserData Is Nothing Then
                loCaseFee = CaseFees.CreateNew
                lRow.UserData = loCaseFee
            Else
                loCaseFee = CType(lRow.UserData, cCaseFee)
            End If

            ' A row is saved only once a fee code shows in the FeeCode column; a row with no fee
            ' chosen stays unsaved.
            If lRow(FeeCols.FeeCode).ToString.Trim.Length > 0 Then
                ' mbSaving stays set for the length of Save, so SubTotalFees returns at once if it
                ' runs meanwhile. Finally clears the flag even when Save throws.
                mbSaving = True
                Try
                    loCaseFee.Save()
                Finally
                    mbSaving = False
                End Try
            End If
        Catch ex As Exception
            ' A NullReferenceException is dropped without a message; any other exception is shown
            ' through ShowError.
            If Not TypeOf ex Is NullReferenceException Then
                ShowError(ex, "")
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Before the dialog opens, any text in the active cell editor is blanked and editing is ended.
    ''' </summary>
    Private Sub ShowFeesLookup()
        Try
            Dim loCaseFee As cCaseFee = Nothing
            Dim lRow As C1.Win.C1FlexGrid.Row
            If Not Me.fgFees.Editor Is Nothing Then
                Me.fgFees.Editor.Text = String.Empty
                fgFees.FinishEditing()
            End If
            ' The lookup lists only the fees of the parent case's court type.
            Using lfrmLookup As frmLookup = InitLookupForm("tblCaseFee", "FeeID", CaseFees.ParentCase.CourtType.Fees())
                ' In read-only mode the dialog is not shown, but the row is still refreshed below.
                If Not [ReadOnly] AndAlso lfrmLookup.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    ' mbChangedOnGrid is raised while the chosen fee is written and saved. If Save
                    ' throws, it stays True and control goes to ShowError.
                    mbChangedOnGrid = True
                    Dim lnFeeID As Integer = CIntFromObj(lfrmLookup.SelectedValue)
                    Dim loFee As cFee = Globals.Fees(lnFeeID)

                    lRow = fgFees.Rows(fgFees.Row)
                    If lRow.UserData Is Nothing Then
                        loCaseFee = CaseFees.CreateNew
                        lRow.UserData = loCaseFee
                    Else
                        loCaseFee = CType(lRow.UserData, cCaseFee)
                    End If

                    With loCaseFee
                        ' Picking a fee resets the base fine amount to that fee's base amount and
                        ' overwrites any amount already entered.
                        .FeeID = loFee.FeeID()
                        .BaseFineAmount = loFee.FeeBaseAmount
                        ' An assessed case fee stays assessed. Otherwise it takes the AutoAssess
                        ' setting of this fee in the court type's fee list.
                        If Not .Assessed Then
                            .Assessed = .ParentCaseFees.ParentCase.CourtType.CourtTypeFees.GetByFeeID(loFee.FeeID).AutoAssess
                        End If
                        .Save()

                    End With
                    mbChangedOnGrid = False
                End If
            End Using
            ' The row is repainted and AddEditRow called whether the user chose a fee or
            ' cancelled.
            RefreshRow(fgFees.Row)
            AddEditRow()
        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Opens a lookup of the fee groups for the case's court type, sorted by description. The user
    ''' sees and searches only the Description column, and the hidden FeeGroupID column supplies the
    ''' selected value.
    ''' </summary>
    Private Sub ShowFeeGroupLookup()
        Try
            Using lfrmLookup As frmLookup = New frmLookup("", Nothing)

                Dim loCourtType As cCourtType
                Dim loColumnInfo As FENRIZAColumnInfo
                Dim loShowSearch As FENRIZAColumnInfo

                Dim loCourtTypeFeeGroups As cFeeGroups

                loCourtType = Globals.CourtTypes.Item(Me.ParentCase.CourtTypeID)
                loCourtTypeFeeGroups = Globals.FeeGroups.GetByCourtType(loCourtType)
                loCourtTypeFeeGroups.Sort("FeeGroupDescription ASC")
                lfrmLookup.DataSource = loCourtTypeFeeGroups

                loColumnInfo = New FENRIZAColumnInfo("FeeGroupDescription")
                loColumnInfo.Caption = "Description"

                loShowSearch = New FENRIZAColumnInfo("FeeGroupID")
                lfrmLookup.LookupControl.GridColumns.Add(loColumnInfo)
                lfrmLookup.LookupControl.GridColumns.Add(loShowSearch)
                lfrmLookup.LookupControl.ValueFieldName = "FeeGroupID"


                ' FeeGroupID is hidden and kept out of search, so it serves only as the returned
                ' value.
                loShowSearch.Hidden = True
                loShowSearch.ShowOnSearch = False
                lfrmLookup.LookupControl.ShowSearch = True

                If lfrmLookup.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    'remove non-paid non-assessed case fees before adding new ones from the selected fee group
                    If CaseFees.Count > 0 AndAlso _
                    MessageBox.Show("This case already contains fees.  Do you want to delete the existing fees?", "Delete Existing Fees", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                        Dim caseFee As cCaseFee = Nothing
                        ' Counts down so the indexes not yet visited stay valid if a deletion
                        ' shrinks the collection.
                        For i As Integer = Me.CaseFees.Count - 1 To 0 Step -1
                            caseFee = CaseFees.Items(i)
                            ' Only unassessed fees with nothing paid are deleted. An unassessed
                            ' fee with 10 paid is kept, and so is an assessed one with nothing
                            ' paid.
                            If Not caseFee.Assessed AndAlso _
                            caseFee.AmountPaid = 0D Then
                                caseFee.Delete(True)
                            End If
                        Next
                        ' Any fee still left after the loop brings up this notice.
                        If CaseFees.Count > 0 Then
                            MessageBox.Show("Fees that were assessed or paid could not be deleted.", "Not All Fees Deleted", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End If
                    ' The group's fees are added even when the user answered No, so they sit
                    ' alongside the existing fees.
                    Dim selectedFeeGroupID As Integer = CIntFromObj(lfrmLookup.SelectedValue)

                    Dim selectedFeeGroup As cFeeGroup = Globals.FeeGroups.Item(selectedFeeGroupID)
                    AddFees(selectedFeeGroup)
                    BindData()
                End If
            End Using
            ' These three steps run after the dialog closes, whether the user chose OK or
            ' cancelled.
            LoadDisbursements()
            SubTotalFees()
            AddEditRow()

        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Fills two rows of total labels, one for assessed fees and one for all fees, and a separate
    ''' set of holding-account labels. The holding labels appear only when there are holding fees.
    ''' </summary>
    Private Sub SubTotalFees()
        ' Returns at once during a save started by SaveRow.
        If Me.mbSaving = True Then Exit Sub
        ' Without a case-fee collection every total reads $0.00 and the holding labels are hidden.
        If CaseFees Is Nothing Then
            lblTotalAssessedAmountPaid.Text = "$0.00"
            lblTotalAssessedFee.Text = "$0.00"
            lblTotalAssessedFineAmount.Text = "$0.00"
            lblTotalAssessedAmountOutstanding.Text = "$0.00"
            lblTotalAmountPaid.Text = "$0.00"
            lblTotalFee.Text = "$0.00"
            lblTotalFineAmount.Text = "$0.00"
            lblTotalAmountOutstanding.Text = "$0.00"
            lblTotalAssessedWaivedAmount.Text = "$0.00"
            lblTotalWaivedAmount.Text = "$0.00"
            lblInterestDue.Text = "$0.00"
            lblTotalAssessedInterestDue.Text = "$0.00"

            lblHoldingAccounts.Visible = False
            lblHoldingOutstanding.Visible = False
            lblHoldingPaid.Visible = False
            lblHoldingTotal.Visible = False
            lblHoldingWaived.Visible = False
            lblHoldingOutstanding.Text = "$0.00"
            lblHoldingPaid.Text = "$0.00"
            lblHoldingTotal.Text = "$0.00"
            lblHoldingWaived.Text = "$0.00"
        Else
            Dim ldTotalHoldingFees As Decimal = CaseFees.HoldingTotalFees
            Dim ldTotalHoldingPaid As Decimal = 0D
            Dim ldTotalHoldingOutstanding As Decimal = 0D
            Dim ldTotalHoldingWaived As Decimal = 0D
            Dim moveRight As Integer = 0
            ' When the interest column is shown, the paid, waived and outstanding labels move 70
            ' pixels right to leave room for it.
            If ShowInterestField Then moveRight = 70

            ' With no holding fees, the assessed totals are shown unchanged and the totals row
            ' sits at y 23.
            If ldTotalHoldingFees = 0 Then
                lblTotalAssessedAmountPaid.Text = CaseFees.RestitutionGetTotalAssessedAmountPaid().ToString("$#,###,##0.00")
                lblTotalAssessedFee.Text = CaseFees.RestitutionGetTotalAssessedFees().ToString("$#,###,##0.00")
                lblTotalAssessedFineAmount.Text = CaseFees.GetTotalAssessedBaseFineAmount().ToString("$#,###,##0.00")
                lblTotalAssessedAmountOutstanding.Text = CaseFees.RestitutionGetTotalAssessedAmountOutstanding().ToString("$#,###,##0.00")
                lblTotalAssessedWaivedAmount.Text = CaseFees.TotalAssessedAmountWaived().ToString("$#,###,##0.00")

                lblHoldingAccounts.Visible = False
                lblHoldingOutstanding.Visible = False
                lblHoldingPaid.Visible = False
                lblHoldingTotal.Visible = False
                lblHoldingWaived.Visible = False
                lblHoldingOutstanding.Text = "$0.00"
                lblHoldingPaid.Text = "$0.00"
                lblHoldingTotal.Text = "$0.00"
                lblHoldingWaived.Text = "$0.00"

                lblTotals.Location = New Point(266, 23)
                lblTotalFineAmount.Location = New Point(390, 23)
                lblTotalFee.Location = New Point(460, 23)
                lblTotalAmountPaid.Location = New Point(530 + moveRight, 23)
                lblTotalWaivedAmount.Location = New Point(600 + moveRight, 23)
                lblTotalAmountOutstanding.Location = New Point(670 + moveRight, 23)

            Else
                ' With holding fees, each holding amount is taken off the matching assessed total,
                ' while the fine amount is left as is. Assessed fees of 500 with 120 in holding
                ' show $380.00, and the holding total shows $120.00.
                ldTotalHoldingOutstanding = CaseFees.HoldingTotalOutstanding
                ldTotalHoldingPaid = CaseFees.HoldingTotalPaid
                ldTotalHoldingWaived = CaseFees.HoldingTotalWaived

                lblTotalAssessedAmountPaid.Text = (CaseFees.RestitutionGetTotalAssessedAmountPaid() - ldTotalHoldingPaid).ToString("$#,###,##0.00")
                lblTotalAssessedFee.Text = (CaseFees.RestitutionGetTotalAssessedFees() - ldTotalHoldingFees).ToString("$#,###,##0.00")
                lblTotalAssessedFineAmount.Text = CaseFees.GetTotalAssessedBaseFineAmount().ToString("$#,###,##0.00")
                lblTotalAssessedAmountOutstanding.Text = (CaseFees.RestitutionGetTotalAssessedAmountOutstanding() - ldTotalHoldingOutstanding).ToString("$#,###,##0.00")
                lblTotalAssessedWaivedAmount.Text = (CaseFees.TotalAssessedAmountWaived() - ldTotalHoldingWaived).ToString("$#,###,##0.00")

                ' The totals row moves down to y 43 to make room for the holding row.
                lblTotals.Location = New Point(266, 43)
                lblTotalFineAmount.Location = New Point(390, 43)
                lblTotalFee.Location = New Point(460, 43)
                lblTotalAmountPaid.Location = New Point(530 + moveRight, 43)
                lblTotalWaivedAmount.Location = New Point(600 + moveRight, 43)
                lblTotalAmountOutstanding.Location = New Point(670 + moveRight, 43)

                lblHoldingAccounts.Visible = True
                lblHoldingOutstanding.Visible = True
                lblHoldingPaid.Visible = True
                lblHoldingTotal.Visible = True
                lblHoldingWaived.Visible = True
                lblHoldingOutstanding.Text = ldTotalHoldingOutstanding.ToString("$#,##0.00")
                lblHoldingPaid.Text = ldTotalHoldingPaid.ToString("$#,##0.00")
                lblHoldingTotal.Text = ldTotalHoldingFees.ToString("$#,##0.00")
                lblHoldingWaived.Text = ldTotalHoldingWaived.ToString("$#,##0.00")

            End If

            ' Both interest labels show the same total.
            lblInterestDue.Text = CaseFees.TotalInterestDue().ToString("$#,###,##0.00")
            lblTotalAssessedInterestDue.Text = lblInterestDue.Text
            lblTotalWaivedAmount.Text = CaseFees.TotalAmountWaived().ToString("$#,###,##0.00")

            ' The all-fees totals are not reduced by the holding amounts.
            lblTotalAmountPaid.Text = CaseFees.RestitutionGetTotalAmountPaid().ToString("$#,###,##0.00")
            lblTotalFee.Text = CaseFees.RestitutionGetTotalFees().ToString("$#,###,##0.00")
            lblTotalFineAmount.Text = CaseFees.GetTotalFine().ToString("$#,###,##0.00")
            lblTotalAmountOutstanding.Text = CaseFees.RestitutionGetTotalAmountOutstanding().ToString("$#,###,##0.00")
        End If
    End Sub
#End Region

#Region " Functions "
    ''' <summary>
    ''' Closes and disposes the report form, then clears the field, so a second call does nothing.
    ''' </summary>
    Private Sub DisposeFrmShowReport()
        If Not Me.frmShowReport Is Nothing Then
            Me.frmShowReport.Close()
            Me.frmShowReport.Dispose()
            Me.frmShowReport = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Disposes the custom query report and clears the field, so a second call does nothing.
    ''' </summary>
    Private Sub DisposeCustomQueryReport()
        If customQueryReport IsNot Nothing Then
            customQueryReport.Dispose()
            customQueryReport = Nothing
        End If
    End Sub
#End Region

End Class
