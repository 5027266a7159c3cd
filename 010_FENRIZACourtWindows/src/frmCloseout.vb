' Runs the daily closeout reconciliation screen in cashier mode or supervisor mode, chosen once in
' the constructor. LoadCloseouts is the main path. It saves the current closeout and reloads the
' shared Closeouts collection for the picked date. It then keeps or creates an unreconciled
' closeout for each cashier that has unreconciled payments, fills the closeouts grid and binds the
' first row as the current closeout. DisplayCloseout pushes that closeout's totals and payment
' location into the detail panel. LoadTransactionPayments, DisplayAccountingDate and
' DisplayPaymentsReceived then refresh the payments grid, the day status and the columns and
' labels that depend on user rights.
Option Strict Off
Option Explicit On

Imports System.Collections.ObjectModel
Imports FENRIZA.Court.Business
Imports FENRIZA.GalsaLix
Imports FENRIZA.DradaNo
Imports System.Linq
Imports FENRIZA.SharedRemoting
Imports C1.Win.C1FlexGrid

Partial Public Class frmCloseout
    Inherits FENRIZA.DradaNo.FENRIZAForm

    ''' <summary>
    ''' Passed to cCloseouts.GetCloseouts and stamped onto newly created closeouts; it is separate
    ''' from the picker value that LoadCloseouts reads into ldCloseoutDate.
    ''' </summary>
    Dim CloseoutDate As DateTime = DateTime.MinValue
    ''' <summary>
    ''' Created on the first load and reused by later loads, which reload its contents rather than
    ''' replacing it.
    ''' </summary>
    Property Closeouts() As cCloseouts = Nothing

    ''' <summary>
    ''' True only while LoadCloseouts rebuilds the grid and binds the first closeout; it is cleared
    ''' before the payments, accounting date and rights are displayed.
    ''' </summary>
    Dim mbLoadingCloseouts As Boolean = False
    ''' <summary>
    ''' Set once from the constructor. It chooses how closeouts are loaded, which reconciled flag
    ''' locks the payment location, and whether the Open Day button can show.
    ''' </summary>
    Dim mbSupervisorCloseout As Boolean = False

    Dim miRow As Integer = 0

    '------------------------------------------------------------------------------------------
    Public Sub New(ByVal pbSupervisorCloseout As Boolean)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        mbSupervisorCloseout = pbSupervisorCloseout

    End Sub
    '------------------------------------------------------------------------------------------
    Private Sub DisplayAccountingDate()
        Dim lcAccountingDate As cAccountingDate = Closeouts.AccountingDate
        lblAccountingDate.Text = Closeouts.AccountingDate.AccountingDate.ToString("MM/dd/yyyy")
        If lcAccountingDate.Open Then
            lblAccountingDateStatus.Text = "OPEN"
            lblCloseBy.Text = String.Empty
            btnOpenCloseDay.Text = "Close Day"
        Else
            lblAccountingDateStatus.Text = "CLOSED"
            Dim lsName As String = String.Empty
            ' A closer who is missing from PartyUsers is shown as "Unknown" rather than failing
            ' the lookup.
            If CourtGlobal.Globals.PartyUsers.Contains(lcAccountingDate.CloseByID) Then
                lsName = CourtGlobal.Globals.PartyUsers.Item(lcAccountingDate.CloseByID).DisplayName
            Else
                lsName = "Unknown"
            End If
            lblCloseBy.Text = lcAccountingDate.CloseDate.ToString & " by " & lsName
            btnOpenCloseDay.Text = "Open Day"
            ' When the right is defined, the button needs both supervisor mode and access to the
            ' right. When it is not defined, supervisor mode alone decides. In the open branch the
            ' button's visibility is left as it was.
            If CourtGlobal.Rights.Exists("OpenOrCloseAccountingDate") Then
                If mbSupervisorCloseout AndAlso CourtGlobal.Rights.CanAccess("OpenOrCloseAccountingDate") Then
                    btnOpenCloseDay.Visible = True
                Else
                    btnOpenCloseDay.Visible = False
                End If
            Else
                btnOpenCloseDay.Visible = mbSupervisorCloseout
            End If
        End If
        lcAccountingDate = Nothing
    End Sub

    Private Sub DisplayCloseout()
        If _Closeout Is Nothing Then Exit Sub
        With _Closeout
            ' The single-section currency format prints 1234.5 as "$1,234.50" and -12 as
            ' "-$12.00", so shortages show with a leading minus.
            txtStartingCashAmount.Text = .StartingCash.ToString("$#,##0.00")
            txtEndingCashAmount.Text = .EndingCash.ToString("$#,##0.00")

            lblTotalCash.Text = .TotalCash.ToString("$#,##0.00")
            lblCashOverShort.Text = .CashOverShort.ToString("$#,##0.00")

            txtCheckCount.Text = .CheckCount.ToString()
            txtCheckAmount.Text = .TotalChecks.ToString("$#,##0.00")
            lblCheckOverShort.Text = .ChecksOverShort.ToString("$#,##0.00")

            Dim liBondAmount As Decimal = _Closeout.GetPaymentAmountsByPaymentCategory("BOND")
            Dim liCreditAmount As Decimal = _Closeout.GetPaymentAmountsByPaymentCategory("CREDIT")
            Dim liOtherAmount As Decimal = _Closeout.GetPaymentAmountsByPaymentCategory("OTHER")

            lblTotalBond.Text = liBondAmount.ToString("$#,##0.00")
            lblTotalCredit.Text = liCreditAmount.ToString("$#,##0.00")
            lblTotalOther.Text = liOtherAmount.ToString("$#,##0.00")
            ' Other payments are the sum of the three category totals, for example 100 bond + 50
            ' credit + 0 other shows "$150.00".
            lblTotalOtherPayments.Text = (liBondAmount + liCreditAmount + liOtherAmount).ToString("$#,##0.00")

            UpdateCloseoutStatus()

            SetEditMode()

            ' The error marks are raised only when cash or checks do not balance exactly.
            SetErrorText(.CashOverShort <> 0, .ChecksOverShort <> 0)

            PayLocCourtTranslatedTextBox.Value = _Closeout.PaymentLocation

            ' Only cashier mode fills an empty payment location from the user's default. Each mode
            ' locks the box once its own reconciliation (cashier or supervisor) is recorded.
            If Not mbSupervisorCloseout Then
                If String.IsNullOrEmpty(_Closeout.PaymentLocation) Then
                    PrePopulateDefaultPaymentLocation()
                End If

                If _Closeout.CashierReconciled Then
                    PayLocCourtTranslatedTextBox.Enabled = False
                Else
                    PayLocCourtTranslatedTextBox.Enabled = True
                End If
            Else
                If _Closeout.SupervisorReconciled Then
                    PayLocCourtTranslatedTextBox.Enabled = False
                Else
                    PayLocCourtTranslatedTextBox.Enabled = True
                End If
            End If

        End With
    End Sub
    ''' <summary> 
    ''' Pre populates the payerment location box with the current cashier locations.
    ''' </summary>
    ''' <remarks> 
    ''' put the default payment location in to the payment location box If it has not yet been entered.
    ''' </remarks>
    Private Sub PrePopulateDefaultPaymentLocation()
        Dim liLookupUserPreference As cUserPreference = CourtGlobal.Globals.UserPreferences.GetCurrentDefaultCashierLocation()
        If Not liLookupUserPreference Is Nothing AndAlso Not liLookupUserPreference.ElementData Is Nothing Then
            ' The preference is expected to hold exactly two "|"-separated parts, and the second
            ' is the lookup code; for "A|B" the code is "B". Any other shape leaves the box
            ' untouched.
            Dim lsPaymentLocationParts() As String = liLookupUserPreference.ElementData.Split(New Char() {"|"c})
            If Not lsPaymentLocationParts Is Nothing AndAlso lsPaymentLocationParts.Length = 2 Then
                Dim liLookup As cLookup = CourtGlobal.Globals.Lookups.GetByCodeLookupGroup(lsPaymentLocationParts(1), "CashierPaymentLocations")
                If Not liLookup Is Nothing Then
                    PayLocCourtTranslatedTextBox.Text = liLookup.Description
                    ' The box shows the description, while the closeout stores the code.
                    _Closeout.PaymentLocation = liLookup.Code
                    liLookup = Nothing
                End If
                lsPaymentLocationParts = Nothing
            End If
            liLookupUserPreference = Nothing
        End If
    End Sub

    Private Sub UpdateCloseoutStatus()
        With utmMain
            If .Tools.Contains("lblCloseoutStatus") Then
                ' The empty check comes first, so the current closeout is not read when there are
                ' no closeouts. Supervisor reconciliation outranks cashier reconciliation in the
                ' caption.
                If Closeouts.Count() = 0 Then
                    .Tools("lblCloseoutStatus").SharedProps.Caption = "No Closeouts to Reconcile"
                ElseIf _Closeout.SupervisorReconciled Then
                    .Tools("lblCloseoutStatus").SharedProps.Caption = "Finance Reconciled"
                ElseIf _Closeout.CashierReconciled Then
                    .Tools("lblCloseoutStatus").SharedProps.Caption = "User Reconciled"
                Else
                    .Tools("lblCloseoutStatus").SharedProps.Caption = "Closeout Not Reconciled"
                End If
            End If
        End With
    End Sub
    '------------------------------------------------------------------------------------------
    Private Sub LoadCloseouts()
        Dim lcCloseout As cCloseout = Nothing

        ' Saves edits to the previously shown closeout before the collection is reloaded, skipping
        ' a closeout that was never dated.
        If _Closeout IsNot Nothing Then
            If _Closeout.CloseoutDate <> Date.MinValue Then
                _Closeout.Save()
            End If
        End If

        Dim ldCloseoutDate As DateTime = pdbCloseoutDate.Value

        If Closeouts Is Nothing Then Closeouts = New cCloseouts(Nothing, Nothing)

        If mbSupervisorCloseout Then
            Dim liDepartmentID As Integer = GetDepartmentID()

            ' A positive department ID narrows the supervisor load to that department; otherwise
            ' every closeout for the date is loaded.
            If liDepartmentID > 0 Then
                Closeouts.LoadByCloseoutDateAndDepartment(ldCloseoutDate, liDepartmentID)
            Else
                Closeouts.LoadByCloseoutDate(ldCloseoutDate)
            End If
        Else
            Closeouts.LoadByCashierByUserIDCloseoutDate(CourtGlobal.DataLayer.CurrentUserID, ldCloseoutDate)
        End If

        mbLoadingCloseouts = True

        ' Row 0 is the header, so setting the count to 1 clears all data rows.
        fgCloseouts.Rows.Count = 1
        miRow = 0
        lcCloseout = Nothing
        ' build the closeout collection of the closeouts for the day
        Using liData As DataSet = cCloseouts.GetCloseouts(mbSupervisorCloseout, CloseoutDate, CourtGlobal.DataLayer.CurrentUserID)
            ' Sorting groups each cashier's closeouts together in sequence order, which the first
            ' and last index search relies on.
            Closeouts.Sort("CashierByUserID,CloseoutSequence")
            Dim lbAdded As Boolean = False
            For Each liRow As DataRow In liData.Tables(0).Rows
                Dim liStartIndex As Integer = Closeouts.FindFirstIndexOf("CashierByUserID", liRow("CashierByUserID"))
                Dim liEndIndex As Integer = Closeouts.FindLastIndexOf("CashierByUserID", liRow("CashierByUserID"))
                lbAdded = False
                ' When the cashier has no closeouts, both indexes are -1. The loop then runs once,
                ' the guard skips it, lbAdded stays False and a new closeout is created.
                For liIndex As Integer = liStartIndex To liEndIndex
                    If liIndex >= 0 Then
                        lcCloseout = Closeouts.Items(liIndex)
                        If Not lcCloseout.CashierReconciled Then
                            ' The first unreconciled closeout for a cashier receives the
                            ' unreconciled payments. A later one is deleted if it has no payments,
                            ' but kept and loaded if it has some. For sequences 2 (with payments)
                            ' and 3 (empty), sequence 3 is deleted.
                            If lbAdded AndAlso lcCloseout.TransactionPayments.Count() = 0 Then
                                lcCloseout.Delete(True)
                            Else
                                lcCloseout.LoadUnreconciledPayments()
                                lbAdded = True
                            End If
                        End If
                    End If
                Next
                If Not lbAdded Then
                    lcCloseout = Closeouts.CreateNew(DirectCast(liRow("CashierByUserID"), Integer))
                    With lcCloseout
                        .CloseoutDate = CloseoutDate
                        .LoadUnreconciledPayments()
                        ' A new closeout that finds no unreconciled payments is removed and
                        ' disposed, so cashiers with nothing to reconcile get no row.
                        If .TransactionPayments.Count() = 0 Then
                            Closeouts.Remove(lcCloseout)
                            .Dispose()
                            lcCloseout = Nothing
                        End If
                    End With
                End If
            Next
        End Using

        ' System totals and over/short must be computed before the rows are added, because the
        ' grid rows show them.
        For liIndex As Integer = 0 To Closeouts.Count() - 1
            Closeouts.ElementAt(liIndex).SetSystemPayments()
            Closeouts.ElementAt(liIndex).UpdateOverShort()
        Next

        Closeouts.Sort("CashierByUserID,CloseoutSequence")

        For Each lcCloseout In Closeouts
            ' add the rows to the grid
            AddCloseoutRow(lcCloseout)
        Next lcCloseout

        ' Binds the first data row's closeout as current. With no rows, the old closeout is
        ' cleared instead of left showing stale values.
        If fgCloseouts.Rows.Count > 1 Then
            fgCloseouts.Select(1, 0)
            _Closeout = fgCloseouts.Rows(1).UserData
            CloseoutContainerControl.ClassObject = _Closeout
            SetColumnDefaults(fgCloseouts)
        Else
            If _Closeout IsNot Nothing Then
                _Closeout.Clear()
            End If
        End If

        pnlCloseoutDetail.Visible = Closeouts.Count() > 0

        DisplayCloseout()

        mbLoadingCloseouts = False

        ' Runs after the loading flag is cleared, using the closeout just bound.
        LoadTransactionPayments()
        DisplayAccountingDate()
        DisplayPaymentsReceived()
    End Sub

    Private Sub DisplayPaymentsReceived()
        ' When the right is not defined, the visibility of these controls is left unchanged.
        ' Otherwise the payments group, the system and over/short grid columns and the over/short
        ' labels all follow the user's access.
        If CourtGlobal.CurrentUser.Rights.Exists("ViewCashierCloseoutPaymentsReceived") Then
            ugbTransactionPayments.Visible = CourtGlobal.Globals.Database.CurrentUser.Rights.CanAccess("ViewCashierCloseoutPaymentsReceived")
            If fgCloseouts.Cols.Contains("SystemCash") Then
                fgCloseouts.Cols("SystemCash").Visible = ugbTransactionPayments.Visible
            End If
            If fgCloseouts.Cols.Contains("CashOverShort") Then
                fgCloseouts.Cols("CashOverShort").Visible = ugbTransactionPayments.Visible
            End If
            If fgCloseouts.Cols.Contains("SystemChecks") Then
                fgCloseouts.Cols("SystemChecks").Visible = ugbTransactionPayments.Visible
            End If
            If fgCloseouts.Cols.Contains("ChecksOverShort") Then
                fgCloseouts.Cols("ChecksOverShort").Visible = ugbTransactionPayments.Visible
            End If
            lblCashOverShortLabel.Visible = ugbTransactionPayments.Visible
            lblCashOverShort.Visible = ugbTransactionPayments.Visible
            lblCheckOverShortLabel.Visible = ugbTransactionPayments.Visible
            lblCheckOverShort.Visible = ugbTransactionPayments.Visible
        End If
    End Sub

    Private Sub AddCloseoutRow(ByRef pcCloseout As cCloseout)
        Dim loNewRow As Row = fgCloseouts.Rows.Add()
        ' Filling the row's cells is left to UpdateCloseoutRow.
        UpdateCloseoutRow(pcCloseout, loNewRow)
    End Sub

    Private Sub LoadTransactionPayments()
        fgTransactionPayments.Rows.Count = 1
        ' Payments are listed only when a data row (not the header, row 0) is selected and a
        ' current closeout exists. Otherwise the grid is left with just its header.
        If fgCloseouts.Row > 0 AndAlso _Closeout IsNot Nothing Then
            For Each lcTransactionPayment As cTransactionPayment In _Closeout.TransactionPayments
                AddTransactionPaymentRow(lcTransactionPayment)
            Next
        End If
        SetColumnDefaults(fgTransactionPayments)
    End Sub

    Private Sub AddTransactionPaymentRow(ByRef pcTransactionPayment As cTransactionPayment)
        Dim loNewRow As Row = fgTransactionPayments.Rows.Add()

        For Each liColumn As Column In fgTransactionPayments.Cols
            ' Each named column is filled from the payment field of the same name; unnamed columns
            ' are skipped.
            If liColumn.Name <> String.Empty Then
                loNewRow(liColumn.Name) = pcTransactionPayment.FieldByName(liColumn.Name)
            End If
        Next

        ' For a voided payment, the reference becomes, for example, "VOID 1001 $25.00", and the
        ' amount cell is zeroed so the void adds nothing to the grid's amounts.
        If pcTransactionPayment.VoidDate > Date.MinValue Then
            loNewRow("ReferenceNumber") = "VOID " + pcTransactionPayment.ReferenceNumber + " " + pcTransactionPayment.PaymentAmount.ToString("$#,##0.00")
            loNewRow("PaymentAmount") = 0
        End If

        ' The row keeps the payment object itself so later row handling can reach it.
        loNewRow.UserData = pcTransactionPayment
    End Sub

End Class
