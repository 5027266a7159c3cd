' Shows a case's court registry account. It finds the case fees that count as registry fees and
' have money paid on them, then loads the transactions that touch those fees. It lists deposits,
' payments and outgoing checks in the fgTrans grid and totals the Deposited, Used and balance
' labels. SetupDisplay is the single rebuild path. It runs FindRegistryCaseFees, then
' LoadTransactions, then LoadFgTrans, in that order, because the query and the row amounts both
' read _listRegistryCaseFeeID. It is triggered by assigning CaseObject, by registry fee changes on
' the case, by modified checks, and after a check is created or edited. The create-check button
' writes a check and a REVERSE transaction that draws down the registry fees, records image links,
' and rebuilds the grid. When ShowDocketControl is True, the grid is docked above a read-only
' docket grid in a splitter.
Imports System.Linq
Imports System.ComponentModel
Imports C1.Win.C1FlexGrid
Imports FENRIZA.DradaNo
Imports FENRIZALib.Conversion
Imports CourtGlobal.CourtGlobal
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports System.Text

Partial Public Class ucRegistry
    Inherits FENRIZAUserControl

    ''' <summary>
    ''' WithEvents ties HandleChildChanged and HandleCollectionChanged to whichever case is
    ''' currently assigned, so reassigning through CaseObject moves the subscription to the new
    ''' case.
    ''' </summary>
    Private WithEvents _Case As cCase = Nothing

    ''' <summary>
    ''' True only while SetupDisplay is rebuilding; the Finally block there always resets it.
    ''' </summary>
    Private mbLoading As Boolean = False

    ''' <summary>
    ''' Replaced on every LoadTransactions and disposed first; Nothing when no case is loaded.
    ''' HandleCheckModified, comment editing and check creation all read this same collection.
    ''' </summary>
    Private _Transactions As cTransactions = Nothing

#Region " Class Level Variables "
    ''' <summary>
    ''' Distinct case fee IDs of registry fees with AmountPaid &gt; 0, rebuilt by
    ''' FindRegistryCaseFees. It feeds the SQL IN lists, the per-transaction check sums in
    ''' LoadFgTrans, and the fee order used to draw down funds in btnCreateCheck_Click.
    ''' </summary>
    Private _listRegistryCaseFeeID As List(Of Integer) = New List(Of Integer)()

    ''' <summary>
    ''' Running totals filled by LoadFgTrans and reset to zero at the start of each SetupDisplay.
    ''' Deposited - Used is the balance shown, and it is also the maximum passed to the check
    ''' dialog.
    ''' </summary>
    Private Deposited As Decimal = 0
    Private Used As Decimal = 0

    ''' <summary>
    ''' When False, ShowDockets does nothing and fgTrans stays directly in pnlDetail.
    ''' </summary>
    Public ShowDocketControl As Boolean = True
#End Region


    ''' <summary>
    ''' Created lazily on the first ShowDockets call and then reused.
    ''' </summary>
    Private _splitter As SplitContainer
    Private _ucCaseDocketGridControl As ucCaseDocketGridControl

    ''' <summary>
    ''' InitializeComponent must run before CaseObject is set, because the setter calls
    ''' SetupDisplay, which fills fgTrans and the labels. The handler added to the shared
    ''' frmChecks.CheckModified event is removed again in ucRegistry_Disposed.
    ''' </summary>
    Public Sub New(ByVal pCase As cCase, Optional ByVal pbShowDocketControl As Boolean = True)
        InitializeComponent()
        ShowDocketControl = pbShowDocketControl
        CaseObject = pCase

        AddHandler frmChecks.CheckModified, AddressOf HandleCheckModified
    End Sub

    ''' <summary>
    ''' A changed child causes a full rebuild only when it is a registry case fee for the case's
    ''' court type. A registry-flag change on a docket only refreshes the docket grid and does not
    ''' reload transactions.
    ''' </summary>
    Private Sub HandleChildChanged(sender As Object, e As BaseItemChangedEventArgs) Handles _Case.ChildChanged
        Dim cf As cCaseFee = Nothing

        If TypeOf e.Item Is cCaseFee Then
            cf = CType(e.Item, cCaseFee)

            If Globals.CourtTypeFees.IsRegistryFeeID(cf.FeeID, CaseObject.CourtTypeID) Then
                SetupDisplay()
            End If
        ElseIf TypeOf e.Item Is cCaseDocket AndAlso e.PropertyName.ToLower() = "registryflag" AndAlso _ucCaseDocketGridControl IsNot Nothing Then
            _ucCaseDocketGridControl.RefreshControl(_Case)
        End If
    End Sub
    ''' <summary>
    ''' Removing a registry case fee changes the fee ID list and so the query, which is why a full
    ''' rebuild is needed.
    ''' </summary>
    Private Sub HandleCollectionChanged(sender As Object, e As ItemRemovedEventArgs) Handles _Case.ChildRemoved
        Dim cf As cCaseFee = Nothing

        If TypeOf e.ItemRemoved Is cCaseFee Then
            cf = CType(e.ItemRemoved, cCaseFee)

            If Globals.CourtTypeFees.IsRegistryFeeID(cf.FeeID, CaseObject.CourtTypeID) Then
                SetupDisplay()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Raised for any modified check. The grid is rebuilt only if the transaction of the check's
    ''' first detail is among the loaded transactions; for example, a check from another case whose
    ''' transaction ID is not in _Transactions is ignored.
    ''' </summary>
    Private Sub HandleCheckModified(ByVal pCheck As cCheck)
        Dim iTransactionID As Integer = pCheck.CheckDetails.Items(0).TransactionID

        ' Nothing while no case is loaded, so there is nothing to compare against.
        If _Transactions Is Nothing Then Return

        For Each item As cTransaction In _Transactions
            If item.TransactionID = iTransactionID Then
                SetupDisplay()
                Return
            End If
        Next

    End Sub

    ''' <summary>
    ''' Saves the case on every toggle. SetupDisplay assigns Checked from the case, and WinForms
    ''' raises CheckedChanged when the value differs, so loading a case can also save it.
    ''' </summary>
    Private Sub chkNeedToDisburseFunds_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNeedToDisburseFunds.CheckedChanged
        If _Case IsNot Nothing Then
            _Case.NeedToDisburseFunds = chkNeedToDisburseFunds.Checked
            _Case.Save()
        End If
    End Sub

    ''' <summary>
    ''' The setter saves the outgoing case before switching, then rebuilds. Assigning Nothing takes
    ''' the Else branch of SetupDisplay, which clears the grid and the fee list.
    ''' </summary>
    Public Property CaseObject() As cCase
        Get
            Return _Case
        End Get
        Set(ByVal Value As cCase)
            If _Case IsNot Nothing Then
                _Case.Save()
            End If

            _Case = Value

            SetupDisplay()
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds everything shown from _Case. Totals are reset first because LoadFgTrans only adds
    ''' to them.
    ''' </summary>
    Private Sub SetupDisplay()
        Try
            mbLoading = True

            ' Clear the listing
            Deposited = 0
            Used = 0

            ' make sure the object is set.
            If _Case IsNot Nothing Then
                ' LoadTransactions must run before LoadFgTrans, which iterates _Transactions and
                ' sums against the fee list it rebuilt.
                LoadTransactions()
                LoadFgTrans()

                ' These will not change with every bank account
                chkNeedToDisburseFunds.Checked = _Case.NeedToDisburseFunds

                ' Placed after the grid is filled so the splitter receives the populated fgTrans.
                ShowDockets()
            Else
                ' Case object is nothing so we will reset the dispose resources and cleanup
                If _Transactions IsNot Nothing Then _Transactions.Dispose()
                _Transactions = Nothing

                ' Cleared so no fee IDs from a previous case remain.
                _listRegistryCaseFeeID.Clear()

                ' Once disposed is called you can not reuse the control so we will clearing the rows instead.
                fgTrans.Rows.Count = fgTrans.Rows.Fixed
            End If

            ' The "N" format gives group separators and two decimals, e.g. 1234.5 becomes
            ' "1,234.50" under an en-US culture.
            lblDeposited.Text = Format(Deposited, "N")
            lblUsed.Text = Format(Used, "N")
            lblBalance.Text = Format(Deposited - Used, "N")

            ' The button only appears for a positive balance; for example, Deposited 500 and Used
            ' 500 hide it.
            btnCreateCheck.Visible = (Deposited - Used > 0)
        Catch ex As Exception
            ' Errors are shown rather than thrown, so the labels may reflect totals up to the
            ' point of failure.
            Call ShowError(ex, "")
        Finally
            mbLoading = False
        End Try
    End Sub

    ''' <summary>
    ''' Moves fgTrans out of pnlDetail into the top panel of a horizontal splitter and puts the
    ''' docket grid in the bottom panel. Each Contains check makes the method repeatable, so later
    ''' SetupDisplay calls do not add controls twice.
    ''' </summary>
    Private Sub ShowDockets()
        If ShowDocketControl = True Then
            If _splitter Is Nothing Then
                _splitter = New SplitContainer()
                _splitter.Orientation = Orientation.Horizontal
                _splitter.SplitterWidth = 10
            End If

            If _ucCaseDocketGridControl Is Nothing Then
                ' Built once with the current case and configured as view-only, showing only
                ' disburse-funds dockets plus the registry flag column. Later calls just refresh
                ' it.
                _ucCaseDocketGridControl = New ucCaseDocketGridControl(_Case)
                _ucCaseDocketGridControl.ShowDisburseFundsOnly = True
                _ucCaseDocketGridControl.ImageControl.ReadOnly = True
                _ucCaseDocketGridControl.PreventChanges = True
                _ucCaseDocketGridControl.CaseDocketGrid.AllowEditing = False
                _ucCaseDocketGridControl.CaseDocketGrid.AllowAddNew = False
                _ucCaseDocketGridControl.CaseDocketGrid.ShowRegistryFlagColumn = True
                _ucCaseDocketGridControl.Visible = True
            Else
                _ucCaseDocketGridControl.RefreshControl(_Case)
            End If
            If _splitter.Panel1.Controls.Contains(fgTrans) = False Then
                ' Docking is cleared before the move and set to Fill again in the new parent.
                fgTrans.Dock = DockStyle.None
                pnlDetail.Controls.Remove(fgTrans)
                _splitter.Panel1.Controls.Add(fgTrans)
                fgTrans.Dock = DockStyle.Fill
            End If

            If _splitter.Panel2.Controls.Contains(_ucCaseDocketGridControl) = False Then
                _splitter.Panel2.Controls.Add(_ucCaseDocketGridControl)
                _ucCaseDocketGridControl.Dock = DockStyle.Fill
            End If
            If pnlDetail.Controls.Contains(_splitter) = False Then
                pnlDetail.Controls.Add(_splitter)
                _splitter.Visible = True
                _splitter.Dock = DockStyle.Fill
                ' The initial split is half the control's height at the moment the splitter is
                ' first added, e.g. a Height of 600 gives 300.
                _splitter.SplitterDistance = CInt(Height / 2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' A fresh, empty cTransactions is always created, so LoadFgTrans can iterate it even when
    ''' there are no registry fees. In that case Count is 0 and the grid stays empty.
    ''' </summary>
    Private Sub LoadTransactions()
        ' If we have transactions currently, kill 'em
        If _Transactions IsNot Nothing Then _Transactions.Dispose()

        FindRegistryCaseFees()

        _Transactions = New cTransactions(Database, Globals)

        If _listRegistryCaseFeeID.Count <> 0 Then
            ' We have registry transactions to display
            Dim sSql As New StringBuilder()
            sSql.AppendLine("SELECT ")
            sSql.AppendLine("  * ")
            sSql.AppendLine("FROM tblTransaction WITH(NOLOCK)")
            sSql.AppendLine("WHERE ")
            sSql.AppendLine("  TransactionID IN ")
            sSql.AppendLine("  ( ")
            sSql.AppendLine("  SELECT ")
            sSql.AppendLine("    DISTINCT t.TransactionID ")
            sSql.AppendLine("  FROM tblTransactionDetail td WITH(NOLOCK)")
            sSql.AppendLine("  INNER JOIN tblTransaction t WITH(NOLOCK)")
            sSql.AppendLine("    ON td.TransactionID = t.TransactionID AND td.AmountPaid > 0.00")
            sSql.AppendLine("  WHERE ")
            ' The {0} to {5} placeholders are filled by String.Format below; each branch gets the
            ' same ID list and case ID.
            sSql.AppendLine("   td.CaseFeeID IN ({0}) AND td.CaseID = {1}")
            sSql.AppendLine(vbTab & "  AND td.EntryType='NORMAL'")
            sSql.AppendLine("  ) ")
            sSql.AppendLine("")
            sSql.AppendLine("UNION ALL")
            sSql.AppendLine("")
            sSql.AppendLine("SELECT ")
            sSql.AppendLine("  * ")
            sSql.AppendLine("FROM tblTransaction WITH(NOLOCK)")
            sSql.AppendLine("WHERE ")
            sSql.AppendLine("  TransactionID IN ")
            sSql.AppendLine("  ( ")
            sSql.AppendLine("  SELECT ")
            sSql.AppendLine("    DISTINCT t.TransactionID ")
            sSql.AppendLine("  FROM tblTransactionDetail td WITH(NOLOCK)")
            sSql.AppendLine("  INNER JOIN tblTransaction t WITH(NOLOCK)")
            sSql.AppendLine("    ON td.TransactionID = t.TransactionID")
            sSql.AppendLine("  INNER JOIN tblCheckDetail cd WITH(NOLOCK)")
            sSql.AppendLine("    ON td.TransactionID = cd.TransactionID")
            sSql.AppendLine("  WHERE ")
            sSql.AppendLine("   td.CaseFeeID IN ({2}) AND td.CaseID = {3}")
            sSql.AppendLine(vbTab & "  AND td.EntryType='REVERSE'")
            sSql.AppendLine("  ) ")
            sSql.AppendLine("")
            sSql.AppendLine("UNION ALL ")
            sSql.AppendLine("")
            sSql.AppendLine("SELECT")
            sSql.AppendLine(vbTab & "*")
            sSql.AppendLine("FROM tblTransaction WITH(NOLOCK)")
            sSql.AppendLine("WHERE ")
            sSql.AppendLine("  TransactionID IN ")
            sSql.AppendLine("  ( ")
            sSql.AppendLine("  SELECT ")
            sSql.AppendLine("    DISTINCT t.TransactionID ")
            sSql.AppendLine("  FROM tblTransactionDetail td WITH(NOLOCK)")
            sSql.AppendLine("  INNER JOIN tblTransaction t WITH(NOLOCK)")
            sSql.AppendLine("    ON td.TransactionID = t.TransactionID")
            sSql.AppendLine("  INNER JOIN tblTransactionPayment TP")
            sSql.AppendLine(vbTab & "ON td.TransactionPaymentID = TP.TransactionPaymentID")
            sSql.AppendLine("  WHERE ")
            sSql.AppendLine(vbTab & "td.CaseFeeID IN ({4}) AND td.CaseID = {5}")
            sSql.AppendLine(vbTab & "  AND td.EntryType='REVERSE'")
            sSql.AppendLine("  ) ")
            sSql.AppendLine("")
            sSql.AppendLine("ORDER BY ")
            sSql.AppendLine("  CashierDate DESC")


            ' The fee IDs are joined for the IN lists, e.g. fees 12 and 15 give "12,15".
            Dim strIDs As New List(Of String)
            For Each iCaseFeeID As Integer In _listRegistryCaseFeeID
                strIDs.Add(iCaseFeeID.ToString)
            Next
            Dim strJoinIDs As String = Join(strIDs.ToArray, ",")

            If (strJoinIDs.Trim.Length > 0) Then 'might be zero records
                _Transactions.Load(String.Format(sSql.ToString, strJoinIDs, CaseObject.CaseID.ToString, strJoinIDs, CaseObject.CaseID.ToString, strJoinIDs, CaseObject.CaseID.ToString))

            End If
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the list from the case's fees. Unpaid registry fees are skipped, and Contains keeps
    ''' a case fee ID from being added twice.
    ''' </summary>
    Private Sub FindRegistryCaseFees()
        ' Make sure that the list is clear and empty
        _listRegistryCaseFeeID.Clear()

        ' See if there are any registry fees on our case (AmountPaid > 0)
        If CaseObject IsNot Nothing Then
            For Each cf As cCaseFee In CaseObject.CaseFees
                If Globals.CourtTypeFees.IsRegistryFeeID(cf.FeeID, CaseObject.CourtTypeID) AndAlso (cf.AmountPaid > 0) AndAlso Not _listRegistryCaseFeeID.Contains(cf.CaseFeeID) Then
                    _listRegistryCaseFeeID.Add(cf.CaseFeeID)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Makes one pass over _Transactions. Outgoing check transactions produce one row per check;
    ''' other transactions produce up to one Deposit row and one Payment row. Deposited and Used are
    ''' accumulated along the way.
    ''' </summary>
    Private Sub LoadFgTrans()

        Dim r As Row = Nothing
        Dim t As cTransaction = Nothing

        ' Does nothing if the grid is being torn down or there is no case or court type to read
        ' fees from.
        If fgTrans.Disposing OrElse fgTrans.IsDisposed OrElse CaseObject Is Nothing OrElse CaseObject.CourtType Is Nothing Then
            Exit Sub
        End If

        fgTrans.Rows.Count = fgTrans.Rows.Fixed

        ' Holds the check IDs that already have a row. A later transaction of the same check adds
        ' its amount to that row instead of creating a new one.
        Dim iRegistryFlagChangeTransactionID As New List(Of Integer)
        Dim dCheckAmount As Decimal = 0
        Dim oCheck As cCheck = Nothing
        Dim iCheckID As Integer = 0
        ' The court type's fees whose SpecialUseCode is 8. Non-check transactions only count
        ' details on these fees for this case.
        Dim lstSpecialUseFeeIDs As List(Of Integer) = CaseObject.CourtType.CourtTypeFees.Where(Function(x) x.SpecialUseCode = 8).Select(Function(x) x.FeeID).ToList()

        ' For each transaction on the case, display transaction detail
        For iIndex As Integer = 0 To _Transactions.Count - 1
            t = _Transactions.Items(iIndex)

            ' Reset for each transaction. Math.Abs makes each fee's contribution positive whatever
            ' sign TotalAppliedToCaseFee returns, e.g. -40 and -60 sum to 100.
            dCheckAmount = 0
            ' sum up the amount for the registry case fees
            For Each i As Integer In _listRegistryCaseFeeID
                dCheckAmount += Math.Abs(t.TotalAppliedToCaseFee(i))
            Next

            If t.OutgoingCheckTransaction() Then
                iCheckID = cCheck.CheckIDFromTransactionID(t.TransactionID)
                oCheck = New cCheck(Database, Globals)
                oCheck.Load(cCheck.CheckIDFromTransactionID(t.TransactionID))
                Dim cNum As String
                ' A non-blank NativeCheckNumber is preferred over the numeric CheckNumber.
                If oCheck.NativeCheckNumber.Trim.Length <> 0 Then
                    cNum = oCheck.NativeCheckNumber
                Else
                    cNum = oCheck.CheckNumber.ToString
                End If
                ' The first transaction seen for a check creates its row; the date and status text
                ' shown depend on the check's status.
                If Not iRegistryFlagChangeTransactionID.Contains(iCheckID) Then
                    iRegistryFlagChangeTransactionID.Add(iCheckID)
                    r = fgTrans.Rows.Add()
                    r.Item(eCols.Type) = "Check (outgoing)"
                    r.Item(eCols.Status) = oCheck.Status.ToString
                    r.Item(eCols.Name) = t.TransactionName
                    r.Item(eCols.Amount) = dCheckAmount
                    r.Item(eCols.Comment) = t.Comment
                    ' Check rows carry the cCheck and other rows carry the cTransaction.
                    ' FindRowIndexByCheckId, comment editing and the edit-check menu tell the row
                    ' kinds apart by this type.
                    r.UserData = oCheck

                    Select Case oCheck.Status 'adjust set these fields depending on the status of the check.
                        Case eCheckStatus.pending
                            r.Item(eCols.CashierDate) = t.CreateDate
                        Case eCheckStatus.Void
                            r.Item(eCols.CashierDate) = t.VoidDate
                        Case eCheckStatus.Printed
                            r.Item(eCols.CashierDate) = t.CashierDate
                            If oCheck.NativeCheckNumber.Trim.Length = 0 Then
                                ' A printed check without a native number shows the status name
                                ' followed by "Check# " and the number.
                                r.Item(eCols.Status) = String.Format("{0} {1}", r.Item(eCols.Status).ToString(), "Check# " + cNum)
                            Else
                                r.Item(eCols.Status) = "Check# " + cNum
                            End If
                        Case eCheckStatus.Mailed
                            r.Item(eCols.CashierDate) = t.CreateDate
                        Case eCheckStatus.Reconciled
                            r.Item(eCols.CashierDate) = t.CashierDate
                            r.Item(eCols.Status) = "Check# " + cNum + " CLEARED ON " + oCheck.ReconcileDate.ToShortDateString()
                    End Select
                Else
                    ' A repeat transaction of the same check adds its amount onto that check's
                    ' existing row.
                    Dim iRow As Integer = FindRowIndexByCheckId(oCheck.CheckID)
                    If iRow > 0 Then
                        fgTrans.Rows(iRow).Item(eCols.Amount) = CType(fgTrans.Rows(iRow).Item(eCols.Amount), Decimal) + dCheckAmount
                        fgTrans.Update()
                    End If
                End If
                ' Checks with a VoidDate still keep their row, but only checks whose VoidDate is
                ' Date.MinValue add to Used.
                If oCheck.VoidDate = Date.MinValue Then
                    Used += dCheckAmount
                End If
                oCheck.Dispose()
            Else
                Dim cdDisbursementAmount As Decimal = 0
                Dim cdDepositAmount As Decimal = 0
                For Each td As cTransactionDetail In t.TransactionDetails
                    ' Only details on the fees whose SpecialUseCode is 8 for this case count.
                    ' REVERSE adds to the payment total and NORMAL to the deposit total; e.g.
                    ' NORMAL 200 and REVERSE 50 give a Deposit row of 200 and a Payment row of 50.
                    If lstSpecialUseFeeIDs.Contains(td.FeeID) AndAlso td.CaseID = _Case.CaseID Then
                        Select Case td.eEntryType
                            Case eEntryType.REVERSE
                                cdDisbursementAmount += td.AmountPaid
                            Case eEntryType.NORMAL
                                cdDepositAmount += td.AmountPaid
                        End Select
                    End If
                Next

                ' add a row for the deposit
                If cdDepositAmount > 0 Then
                    r = fgTrans.Rows.Add()
                    r.Item(eCols.Type) = "Deposit"
                    r.Item(eCols.Status) = t.Status
                    r.Item(eCols.CashierDate) = t.CashierDate
                    r.Item(eCols.Name) = t.TransactionName
                    r.Item(eCols.Amount) = cdDepositAmount
                    r.Item(eCols.Comment) = t.Comment
                    r.UserData = t
                    Deposited += cdDepositAmount
                End If
                ' add a row for the payment
                If cdDisbursementAmount > 0 Then
                    r = fgTrans.Rows.Add()
                    r.Item(eCols.Type) = "Payment"
                    r.Item(eCols.Status) = t.Status
                    r.Item(eCols.CashierDate) = t.CashierDate
                    r.Item(eCols.Name) = t.TransactionName
                    r.Item(eCols.Amount) = cdDisbursementAmount
                    r.Item(eCols.Comment) = t.Comment
                    r.UserData = t
                    Used += cdDisbursementAmount
                End If
            End If
            t = Nothing
        Next
        t = Nothing
        r = Nothing
        oCheck = Nothing
    End Sub


    ''' <summary>
    ''' Scans every row, fixed rows included, for a cCheck with this ID and returns -1 when none
    ''' matches.
    ''' </summary>
    Public Function FindRowIndexByCheckId(ByVal checkID As Integer) As Integer

        For i As Integer = 0 To fgTrans.Rows.Count - 1
            If fgTrans.Rows(i).UserData IsNot Nothing AndAlso TypeOf fgTrans.Rows(i).UserData Is cCheck AndAlso DirectCast(fgTrans.Rows(i).UserData, cCheck).CheckID = checkID Then
                Return i
            End If
        Next

        Return -1
    End Function

    Private Sub btnCreateCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateCheck.Click
        ' Requires the registry release right. The dialog receives the current balance as its
        ' amount limit.
        If CheckRights(CaseObject.ToBaseItem(), "Release Registry Funds", "RegistryReleaseFunds") Then
            Using frm As New frmRegistryCheck(CaseObject.CaseID, Deposited - Used, False)
                If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    ' Create parent check
                    Dim oCheck As cCheck = Nothing
                    Dim oTrans As cTransaction = Nothing
                    Dim cfCaseFee As cCaseFee = Nothing

                    ' Amount entered, to allow the amount entered to change we will assign the variable
                    ' The variable will have the values subtracted from them so they will not be the original
                    ' value entered.
                    With frm
                        ' dTotalToDisburse starts at the entered amount and is consumed fee by fee
                        ' below, while dCheckAmount keeps the full amount for the check detail.
                        Dim dCheckAmount As Decimal = CDecFromObj(.txtAmount.Text)
                        Dim dTotalToDisburse As Decimal = dCheckAmount
                        ' The check is drawn on the court type's registry check account and saved
                        ' before any details are added to it.
                        oCheck = New FENRIZA.Court.Business.cCheck(Database, Globals, _
                            Globals.CourtTypes(CaseObject.CourtTypeID).RegistryCheckAccountID, _
                            .txtName.Text.Trim, _
                            .txtAddress1.Text.Trim, _
                            .txtAddress2.Text.Trim, _
                            .txtCity.Text.Trim, _
                            .txtState.Text.Trim, _
                            .txtZip.Text.Trim)

                        oCheck.DisburseImmediately = .chkImmediate.Checked
                        oCheck.Save()

                        Dim dUsed As Decimal = 0
                        Dim dBalance As Decimal = 0
                        Dim dThisUse As Decimal = 0
                        oTrans = New cTransaction(Database, Globals)
                        oTrans.TransactionName = .txtName.Text.Trim
                        oTrans.Address1 = .txtAddress1.Text.Trim
                        oTrans.Address2 = .txtAddress2.Text.Trim
                        oTrans.City = .txtCity.Text.Trim
                        oTrans.State = .txtState.Text.Trim
                        oTrans.Zip = .txtZip.Text.Trim
                        oTrans.Comment = .txtComment.Text.Trim

                        ' Draws funds from the registry fees in list order. Each fee offers
                        ' AmountPaid minus AmountUsedForChecks, and the smaller of that and the
                        ' remaining amount is taken. Example: 300 requested, fee A has 200
                        ' available and fee B 150, so 200 comes from A, 100 from B, and nothing
                        ' after that.
                        For Each i As Integer In _listRegistryCaseFeeID

                            If dTotalToDisburse > 0 Then
                                cfCaseFee = CaseObject.CaseFees(i)
                                dUsed = cCaseFee.AmountUsedForChecks(i)
                                dBalance = cfCaseFee.AmountPaid - dUsed

                                ' If this fee has an equivalent registry + disburse fee, add to transaction
                                If dBalance > 0 Then
                                    If dBalance >= dTotalToDisburse Then
                                        dThisUse = dTotalToDisburse
                                    Else
                                        dThisUse = dBalance
                                    End If
                                    oTrans.AddCaseFeeDetail(dThisUse, cfCaseFee, eEntryType.REVERSE, _
                                                            Nothing, Globals.CheckAccounts(Globals.CourtTypes(CaseObject.CourtTypeID).RegistryCheckAccountID).MasterGLID, , 0, Nothing)

                                    ' For a fee flagged RegistryMismatch, a TRANSFER payment of
                                    ' the same amount is added, along with a NORMAL and REVERSE
                                    ' pair on the fee of the parent case's registry check account.
                                    If cfCaseFee.RegistryMismatch Then
                                        oTrans.AddPayment(Globals.PaymentTypes.GetByPaymentType("TRANSFER"), dThisUse, "Payment from Registry Case Fee " & cfCaseFee.CaseFeeID)

                                        With Globals.CheckAccounts(cfCaseFee.ParentCaseFees.ParentCase.CourtType.RegistryCheckAccountID)
                                            oTrans.AddFeeDetail(Globals.Fees(.FeeID), 1, dThisUse, eEntryType.NORMAL, Nothing)
                                            oTrans.AddFeeDetail(Globals.Fees(.FeeID), 1, dThisUse, eEntryType.REVERSE, Nothing)
                                        End With
                                    End If

                                    ' reduce the amount we still need to disburse
                                    dTotalToDisburse -= dThisUse
                                End If
                            End If
                        Next
                        ' The transaction is saved first because the check detail below needs
                        ' oTrans.TransactionID.
                        oTrans.SaveTransaction(False, eTransactionStatus.Rejected, Date.MinValue)

                        ' add check detail which consolates this check
                        oCheck.AddDetail(CaseObject.CaseID, 0, 0, dCheckAmount, "Registry Check", oTrans.TransactionID)

                        ' Takes the CaseFeeID of the new transaction's last detail. Each loaded
                        ' transaction that has a receipt number and a positive amount on that same
                        ' fee is linked to the new check detail through a cCheckDetailImage row
                        ' for tblTransaction.
                        Dim cd As cTransactionDetail = oTrans.TransactionDetails.LastOrDefault()
                        Dim cdc As cTransactionDetails = Nothing

                        If cd IsNot Nothing Then
                            Dim lstTransactions As List(Of cTransaction) = _Transactions.ToList()

                            For Each i As cTransaction In lstTransactions
                                cdc = i.TransactionDetails
                                If cdc IsNot Nothing Then
                                    For Each s As cTransactionDetail In cdc.ToList()
                                        If cd.CaseFeeID = s.CaseFeeID AndAlso i.ReceiptNumber > 0 AndAlso s.AmountPaid > 0D Then
                                            If oCheck.CheckDetails IsNot Nothing AndAlso oCheck.CheckDetails.Last() IsNot Nothing Then
                                                Using cdi As New cCheckDetailImage(Database, Globals)
                                                    cdi.SourceTableName = "tblTransaction"
                                                    cdi.SourceTableID = i.TransactionID
                                                    cdi.CheckDetailID = oCheck.CheckDetails.Last().CheckDetailID
                                                    cdi.Save()
                                                End Using
                                            End If
                                        End If
                                    Next
                                    cdc = Nothing
                                End If
                            Next
                            cd = Nothing
                        End If

                        ' The docket chosen in the dialog is flagged RegistryTx and saved. It is
                        ' linked to the check only when it has a positive CaseDocketID.
                        Dim oCaseDocket As cCaseDocket = .SelectedCaseDocket
                        If oCaseDocket IsNot Nothing Then
                            'update pending docket to pending tx
                            .SelectedCaseDocket.RegistryFlagEnum = eRegistryFlag.RegistryTx
                            .SelectedCaseDocket.Save()
                            If oCaseDocket.CaseDocketID > 0 Then 'we could be using a temporarily created docket
                                Using cdi As New cCheckDetailImage(Database, Globals)
                                    cdi.SourceTableName = "tblCaseDocket"
                                    cdi.SourceTableID = oCaseDocket.CaseDocketID
                                    cdi.CheckDetailID = oCheck.CheckDetails.Last().CheckDetailID
                                    cdi.Save()
                                End Using
                            End If
                            oCaseDocket = Nothing
                        End If

                        'Set a create date on the check so that the check will be sorted with the payments

                        oCheck.CreateDate = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime()
                        oCheck.Save()

                    End With
                    SetupDisplay()
                End If
            End Using
            ' Runs whenever the right check passed, even if the dialog was cancelled, reloading
            ' the case's dockets before refreshing the docket grid.
            If _ucCaseDocketGridControl IsNot Nothing Then
                _Case.CaseDockets.Refresh()
                _ucCaseDocketGridControl.RefreshControl(_Case)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unsubscribes from the shared frmChecks event so it no longer calls into this control, drops
    ''' grid row references, and disposes the loaded transactions.
    ''' </summary>
    Private Sub ucRegistry_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        RemoveHandler frmChecks.CheckModified, AddressOf HandleCheckModified

        _Case = Nothing
        ClearfgTrans()

        If _Transactions IsNot Nothing Then
            _Transactions.Dispose()
        End If
    End Sub

    Private _ReadOnly As Boolean = False
    ''' <summary>
    ''' Only disables check creation and the disburse checkbox; grid comment editing is governed
    ''' separately by rights in fgTrans_StartEdit.
    ''' </summary>
    Public Property [ReadOnly]() As Boolean
        Get
            Return _ReadOnly
        End Get
        Set(ByVal value As Boolean)
            _ReadOnly = value

            btnCreateCheck.Enabled = Not value
            chkNeedToDisburseFunds.Enabled = Not value
        End Set
    End Property

    Private Sub cmsMenu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsMenu.Opening
        If fgTrans.Row >= 0 Then
            ' Edit Check is enabled only on check rows whose Status text is not exactly "mailed",
            ' compared case-insensitively.
            EditCheckToolStripMenuItem.Enabled = Not fgTrans.Rows(fgTrans.Row).Item(eCols.Status).ToString().ToLower.Equals("mailed") AndAlso fgTrans.Rows(fgTrans.Row).Item(eCols.Type).ToString.ToLower.Contains("check")
        End If
    End Sub

    Private Sub EditCheckToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditCheckToolStripMenuItem.Click
        ' Requires the EditPendingCheck right. The dialog receives the transaction of the check's
        ' first detail.
        If Not (CourtGlobal.CurrentUser.Rights.OnlyCanAccess("EditPendingCheck")) Then
            MessageBox.Show("You do not have permission to modify pending checks.", "Insufficient Permissions", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        If fgTrans.Row >= 0 Then
            ' Deposit and payment rows hold a cTransaction, so o stays Nothing for them.
            Dim o As cCheck = CType(fgTrans.Rows(fgTrans.Row).UserData, cCheck)
            ' Make sure this isn't a deposit or disburse row
            If o IsNot Nothing Then
                Dim t As New cTransaction(Database, Globals)
                t.Load(o.CheckDetails.Items(0).TransactionID)
                Dim gridrowSelected As Integer = fgTrans.Row
                Using frm As New frmVoidCheck(t, o)
                    If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                        SetupDisplay()
                        ' After the rebuild, the previous row index is reselected only if the grid
                        ' still has that many rows.
                        If gridrowSelected < fgTrans.Rows.Count Then
                            fgTrans.Row = gridrowSelected
                        End If
                    End If
                End Using
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reloads dockets from the case before refreshing the docket grid; the transaction grid is not
    ''' rebuilt here.
    ''' </summary>
    Public Overrides Sub Refresh()
        If _Case IsNot Nothing Then
            _Case.CaseDockets.Refresh()
        End If
        If _ucCaseDocketGridControl IsNot Nothing Then
            _ucCaseDocketGridControl.RefreshControl(_Case)
        End If
        MyBase.Refresh()
    End Sub

#Region "Update Non-Reconciled Check Comment....From Edit Tx"


    ''' <summary>
    ''' Finds the transaction details tied to a check
    ''' </summary>
    Private Function GetCheckDetailsFromRow(ByVal rowIndex As Integer) As IEnumerable(Of cCheckDetail)
        ' Returns Nothing for non-check rows or when no transactions are loaded. Otherwise it
        ' returns only those details whose transaction is loaded and is an outgoing check
        ' transaction.
        If (_Transactions.Count > 0 AndAlso fgTrans.Rows(rowIndex).UserData IsNot Nothing AndAlso TypeOf (fgTrans.Rows(rowIndex).UserData) Is cCheck) Then

            Return DirectCast(fgTrans.Rows(rowIndex).UserData, cCheck).CheckDetails.Where(Function(detail) detail.TransactionID > 0 AndAlso _Transactions.GetByTransactionID(detail.TransactionID) IsNot Nothing AndAlso _Transactions.GetByTransactionID(detail.TransactionID).OutgoingCheckTransaction)
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Handles the after edit event of the fgTrans grid
    ''' </summary>
    Private Sub fgTrans_AfterEdit(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgTrans.AfterEdit
        ' Writes an edited comment back to the data. A transaction row updates its own comment,
        ' while a check row updates every loaded transaction behind its details. The whole
        ' collection is then saved.
        Dim col As Integer = e.Col
        Select Case col
            Case eCols.Comment
                If TypeOf fgTrans.Rows(e.Row).UserData Is cTransaction Then
                    CType(fgTrans.Rows(e.Row).UserData, cTransaction).Comment() = Convert.ToString(fgTrans.Rows(e.Row).Item(e.Col))
                Else
                    'Check
                    Dim checkDetails As IEnumerable(Of cCheckDetail) = GetCheckDetailsFromRow(e.Row)

                    For Each CheckDetail As cCheckDetail In checkDetails
                        _Transactions.GetByTransactionID(CheckDetail.TransactionID).Comment = Convert.ToString(fgTrans.Rows(e.Row).Item(e.Col))
                    Next
                End If
                _Transactions.Save()
        End Select
    End Sub


    ''' <summary>
    ''' Clear out all of the previous data from the fgTrans grid
    ''' </summary>
    Private Sub ClearfgTrans()
        ' Clearing UserData releases the check and transaction objects the rows hold before the
        ' rows are removed.
        If (Not fgTrans.IsDisposed AndAlso Not fgTrans.Disposing) Then

            For Each r As Row In fgTrans.Rows
                r.UserData = Nothing
            Next

            fgTrans.Rows.Count = fgTrans.Rows.Fixed
        End If
    End Sub


    ''' <summary>
    ''' start edit event for fg trans grid
    ''' </summary>
    Private Sub fgTrans_StartEdit(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgTrans.StartEdit
        ' Gates comment editing. A transaction row needs frmOverride confirmed, and a check row
        ' also needs the RegistryAllowCommentEdit right and at least one matching detail. Without
        ' the right, editing of the Comment column is switched off for every row.
        Dim col As Integer = e.Col
        Select Case col
            Case eCols.Comment
                If (fgTrans.Rows(e.Row).UserData IsNot Nothing AndAlso TypeOf (fgTrans.Rows(e.Row).UserData) Is cTransaction) Then
                    Using frm As New frmOverride(DirectCast(fgTrans.Rows(e.Row).UserData, cTransaction), "Edit Regitry Comment")
                        If (Not frm.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
                            e.Cancel = True
                        End If
                    End Using

                Else
                    'get all of the check details
                    Dim checkDetails As IEnumerable(Of cCheckDetail) = GetCheckDetailsFromRow(e.Row)
                    If (checkDetails IsNot Nothing) Then
                        If CourtGlobal.CurrentUser.Rights.OnlyCanAccess("RegistryAllowCommentEdit") Then

                            If (checkDetails.Count > 0) Then
                                Using frm As New frmOverride(_Transactions.GetByTransactionID(checkDetails(0).TransactionID), "Edit Regitry Comment")
                                    If (Not frm.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
                                        e.Cancel = True
                                    End If
                                End Using
                            Else
                                e.Cancel = True
                                Return
                            End If

                        Else

                            MessageBox.Show("Insufficient right to edit the Registry comment.", "Registry", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            e.Cancel = True
                            fgTrans.Cols(e.Col).AllowEditing = False
                        End If
                    End If
                End If

        End Select
    End Sub
#End Region

#Region " Class Variables "

#Region " enums "
    ''' <summary>
    ''' Column indexes into fgTrans rows; they must match the grid's column layout.
    ''' </summary>
    Private Enum eCols
        CashierDate = 0
        Type = 1
        Name = 2
        Amount = 3
        Status = 4
        Comment = 5
    End Enum
#End Region

#End Region

End Class
