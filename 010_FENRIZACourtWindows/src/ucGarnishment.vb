Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports FENRIZA.SharedRemoting
Imports Infragistics.Win

''' <summary>
''' User Control that contains the Garnishment
''' </summary>
''' <remarks></remarks>
Partial Public Class ucGarnishment

    ''' <summary>
    ''' FENRIZABaseClass object under user control
    ''' </summary>
    ''' <remarks></remarks>
    Private WithEvents _Case As Business.cCase = Nothing
    Private mbLoading As Boolean = False
    Private _Transactions As Business.cTransactions = Nothing
    Private _listGarnishmentCaseFeeID As New List(Of Integer)

#Region " Variables & Property "
    ''' <summary>
    ''' These are running totals. SetupDisplay resets them and LoadFgTrans accumulates them, and the
    ''' balance is Deposited minus Used.
    ''' </summary>
    Private Deposited, Used As Decimal

    Public ShowDocketControl As Boolean = True
    Private _splitter As SplitContainer
    Private _ucCaseDocketGridControl As ucCaseDocketGridControl

#End Region

#Region " Form & Control Routines "

    ''' <summary>
    ''' The values are used as grid column indexes, from CashierDate = 0 to Comment = 5.
    ''' </summary>
    Private Enum eCols
        CashierDate
        Type
        Name
        Amount
        Status
        Comment
    End Enum

    ''' <summary>
    ''' ShowDocketControl must be set before CaseObject, because the setter calls SetupDisplay,
    ''' which reads the flag in ShowDockets.
    ''' </summary>
    Public Sub New(ByVal pCase As Business.cCase, Optional ByVal pbShowDocketControl As Boolean = True)
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ShowDocketControl = pbShowDocketControl
        'Setup the Case
        CaseObject = pCase
        'Setup and Listen for Check Modifications
        AddHandler frmChecks.CheckModified, AddressOf HandleCheckModified
    End Sub

    ''' <summary>
    ''' Event To Capture When child gets changed
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub HandleChildChanged(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.BaseItemChangedEventArgs) Handles _Case.ChildChanged
        'CaseFee Objects
        Dim oCaseFee As Business.cCaseFee = Nothing
        Dim boolSetupDisplay As Boolean = False

        If TypeOf e.Item Is Business.cCaseFee Then
            oCaseFee = DirectCast(e.Item, Business.cCaseFee)
            ' Only garnishment fee changes rebuild the list.
            If CourtGlobal.Globals.CourtTypeFees.IsGarnishmentFeeID(oCaseFee.FeeID, CaseObject.CourtTypeID) Then
                boolSetupDisplay = True
            End If
        ElseIf TypeOf e.Item Is Business.cCaseDocket AndAlso e.PropertyName.ToLower = "garnishmentflag" AndAlso _ucCaseDocketGridControl IsNot Nothing Then
            _ucCaseDocketGridControl.RefreshControl(_Case)
        End If
        'setup display
        If boolSetupDisplay Then SetupDisplay()
    End Sub

    ''' <summary>
    ''' Event To Capture When collection changed
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub HandleCollectionChanged(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.ItemRemovedEventArgs) Handles _Case.ChildRemoved
        Dim oCaseFee As Business.cCaseFee = Nothing
        Dim boolSetupDisplay As Boolean = False
        If TypeOf e.ItemRemoved Is Business.cCaseFee Then
            oCaseFee = DirectCast(e.ItemRemoved, Business.cCaseFee)
            If CourtGlobal.Globals.CourtTypeFees.IsGarnishmentFeeID(oCaseFee.FeeID, CaseObject.CourtTypeID) Then
                boolSetupDisplay = True
            End If
        End If
        'setup display
        If boolSetupDisplay Then SetupDisplay()
    End Sub

    Private Sub HandleCheckModified(ByVal pCheck As Business.cCheck)

        ' Only the first detail's transaction is compared, so a check is treated as this case's
        ' when that transaction is loaded here.
        If pCheck IsNot Nothing AndAlso pCheck.CheckDetails.Count() > 0 Then
            'Make sure the transactions are loaded
            Dim iTransID As Integer = pCheck.CheckDetails.Items(0).TransactionID
            ' If nothing is loaded yet, load now so the comparison can be made.
            If _Transactions Is Nothing AndAlso CaseObject IsNot Nothing Then
                LoadTransactions()
            End If
            'lets see if this check is ours
            If _Transactions IsNot Nothing Then
                For Each oTran As Business.cTransaction In _Transactions
                    If oTran.TransactionID = iTransID Then
                        SetupDisplay()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub


    Private Sub chkNeedToDisburseFunds_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNeedToDisburseFunds.CheckedChanged
        ' Every toggle saves the case immediately.
        If _Case Is Nothing = False AndAlso Not mbLoading Then
            _Case.NeedToDisburseGarnishmentFunds = chkNeedToDisburseFunds.Checked
            _Case.Save()
        End If
    End Sub


    ''' <summary>
    ''' Sets the case FENRIZABaseClass object
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property CaseObject() As Business.cCase
        Get
            Return _Case
        End Get
        Set(ByVal Value As Business.cCase)
            ' Pending changes on the previous case are saved before switching. Assigning Nothing
            ' clears the grid and totals.
            If _Case Is Nothing = False Then _Case.Save()
            _Case = Value
            SetupDisplay()
        End Set
    End Property

    ''' <summary>
    ''' Sets up the Screen
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetupDisplay()
        Try
            mbLoading = True

            'Set default values
            Deposited = 0@
            Used = 0@

            If _Case Is Nothing = False Then
                LoadTransactions()
                LoadFgTrans()
                'Checkbox
                chkNeedToDisburseFunds.Checked = _Case.NeedToDisburseGarnishmentFunds
                ShowDockets()
            Else
                If (_Transactions Is Nothing) = False Then _Transactions.Dispose()
                _Transactions = Nothing
                _listGarnishmentCaseFeeID.Clear()
                ' Only the fixed header rows remain.
                fgTrans.Rows.Count = fgTrans.Rows.Fixed
            End If

            'Total Deposited
            lblDeposited.Text = Format(Deposited, "N")
            'Total Used
            lblUsed.Text = Format(Used, "N")
            'Calc balance from what we just fetched from the DB
            lblBalance.Text = Format(Deposited - Used, "N")
            ' Create Check is shown only for a positive balance. For example, 100.00 deposited and
            ' 25.00 used leaves 75.00 and shows it. ReadOnly controls Enabled separately.
            btnCreateCheck.Visible = ((Deposited - Used) > 0@)
        Catch ex As Exception
            ' Errors are shown rather than rethrown, and Finally always clears mbLoading.
            CourtGlobal.ShowError(ex, "")
        Finally
            mbLoading = False
        End Try
    End Sub

    Private Sub ShowDockets()

        'Lets check if we need to show the docket control
        If ShowDocketControl Then

            'create the splitter is we need to
            If _splitter Is Nothing Then
                ' The splitter is created once and reused on later refreshes.
                _splitter = New SplitContainer
                _splitter.Orientation = Orientation.Horizontal
                _splitter.SplitterWidth = 10
            End If
            'create the docket screen if we have to
            If _ucCaseDocketGridControl Is Nothing Then
                ' The docket grid is filtered to disbursable entries and locked against edits.
                _ucCaseDocketGridControl = New ucCaseDocketGridControl(_Case)
                _ucCaseDocketGridControl.ShowDisburseGarnishmentFundsOnly = True
                _ucCaseDocketGridControl.ImageControl.ReadOnly = True
                _ucCaseDocketGridControl.PreventChanges = True
                _ucCaseDocketGridControl.CaseDocketGrid.AllowEditing = False
                _ucCaseDocketGridControl.CaseDocketGrid.AllowAddNew = False
                _ucCaseDocketGridControl.CaseDocketGrid.ShowRegistryFlagColumn = True
                _ucCaseDocketGridControl.Visible = True
            Else
                _ucCaseDocketGridControl.RefreshControl(_Case)
            End If

            'relocate the entry screen if we have to
            If (_splitter.Panel1.Controls.Contains(fgTrans)) = False Then
                'remove it
                fgTrans.Dock = DockStyle.None
                pnlDetail.Controls.Remove(fgTrans)
                'add it to the panel
                _splitter.Panel1.Controls.Add(fgTrans)
                fgTrans.Dock = DockStyle.Fill
            End If

            'Attach The docket
            If _splitter.Panel2.Controls.Contains(_ucCaseDocketGridControl) = False Then
                _splitter.Panel2.Controls.Add(_ucCaseDocketGridControl)
                _ucCaseDocketGridControl.Dock = DockStyle.Fill

            End If

            'relocate the splitter if we have to
            If (pnlDetail.Controls.Contains(_splitter)) = False Then
                'add it to the detail panel
                pnlDetail.Controls.Add(_splitter)
                _splitter.Visible = True
                _splitter.Dock = DockStyle.Fill
                ' Half the control's height is assigned. With the 125-pixel designer height this
                ' is 62.5, which converts to 62.
                _splitter.SplitterDistance = Me.Height / 2
            End If
        End If

    End Sub

    ''' <summary>
    ''' Loads the Transactions
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadTransactions()
        ' A new collection is always created, so with no garnishment fees _Transactions is empty
        ' rather than Nothing and the grid loop runs zero times.
        If _Transactions Is Nothing = False Then _Transactions.Dispose()
        'Always find our GarnishmentCaseFees;
        FindGarnishmentCaseFees()
        _Transactions = New Business.cTransactions(CourtGlobal.Database, CourtGlobal.Globals)

        ''Make sure that we have Case Fees to load the trans with
        If _listGarnishmentCaseFeeID.Count <> 0 Then

            Dim builderSQL As New Text.StringBuilder
            builderSQL.AppendLine("SELECT ")
            builderSQL.AppendLine("  * ")
            builderSQL.AppendLine("FROM tblTransaction WITH(NOLOCK)")
            builderSQL.AppendLine("WHERE ")
            builderSQL.AppendLine("  TransactionID IN ")
            builderSQL.AppendLine("  ( ")
            builderSQL.AppendLine("  SELECT ")
            builderSQL.AppendLine("    DISTINCT t.TransactionID ")
            builderSQL.AppendLine("  FROM tblTransactionDetail td WITH(NOLOCK)")
            builderSQL.AppendLine("  INNER JOIN tblTransaction t WITH(NOLOCK)")
            ' Only details that actually paid something count toward the NORMAL branch.
            builderSQL.AppendLine("    ON td.TransactionID = t.TransactionID AND td.AmountPaid > 0.00")
            builderSQL.AppendLine("  WHERE ")
            builderSQL.AppendLine("   td.CaseFeeID IN ({0})  AND td.CaseID = {1}")
            'Get rid of reverse before it's been reversed
            builderSQL.AppendLine(vbTab & "  AND td.EntryType='NORMAL'")
            builderSQL.AppendLine("  ) ")
            builderSQL.AppendLine("")
            ' UNION ALL keeps duplicates, so a transaction that matches more than one branch is
            ' loaded once per branch it matches.
            builderSQL.AppendLine("UNION ALL")
            builderSQL.AppendLine("")
            builderSQL.AppendLine("SELECT ")
            builderSQL.AppendLine("  * ")
            builderSQL.AppendLine("FROM tblTransaction WITH(NOLOCK)")
            builderSQL.AppendLine("WHERE ")
            builderSQL.AppendLine("  TransactionID IN ")
            builderSQL.AppendLine("  ( ")
            builderSQL.AppendLine("  SELECT ")
            builderSQL.AppendLine("    DISTINCT t.TransactionID ")
            builderSQL.AppendLine("  FROM tblTransactionDetail td WITH(NOLOCK)")
            builderSQL.AppendLine("  INNER JOIN tblTransaction t WITH(NOLOCK)")
            builderSQL.AppendLine("    ON td.TransactionID = t.TransactionID")
            builderSQL.AppendLine("  INNER JOIN tblCheckDetail cd WITH(NOLOCK)")
            builderSQL.AppendLine("    ON td.TransactionID = cd.TransactionID")
            builderSQL.AppendLine("  WHERE ")
            builderSQL.AppendLine("   td.CaseFeeID IN ({2}) AND td.CaseID = {3} ")
            'Get rid of reverse before it's been reversed
            builderSQL.AppendLine(vbTab & "  AND td.EntryType='REVERSE'")
            builderSQL.AppendLine("  ) ")
            builderSQL.AppendLine("")
            builderSQL.AppendLine("UNION ALL ")
            builderSQL.AppendLine("")
            'these transes are for outstanding checks refunded thru bill
            builderSQL.AppendLine("SELECT")
            builderSQL.AppendLine(vbTab & "*")
            builderSQL.AppendLine("FROM tblTransaction WITH(NOLOCK)")
            builderSQL.AppendLine("WHERE ")
            builderSQL.AppendLine("  TransactionID IN ")
            builderSQL.AppendLine("  ( ")
            builderSQL.AppendLine("  SELECT ")
            builderSQL.AppendLine("    DISTINCT t.TransactionID ")
            builderSQL.AppendLine("  FROM tblTransactionDetail td WITH(NOLOCK)")
            builderSQL.AppendLine("  INNER JOIN tblTransaction t WITH(NOLOCK)")
            builderSQL.AppendLine("    ON td.TransactionID = t.TransactionID")
            builderSQL.AppendLine("  INNER JOIN tblTransactionPayment TP")
            builderSQL.AppendLine(vbTab & "ON td.TransactionPaymentID = TP.TransactionPaymentID")
            builderSQL.AppendLine("  WHERE ")
            ' REVERSE entries in this branch are kept only when they are linked to a payment row.
            builderSQL.AppendLine(vbTab & "td.CaseFeeID IN ({4}) AND td.CaseID = {5}")
            'Get rid of reverse before it's been reversed
            builderSQL.AppendLine(vbTab & "  AND td.EntryType='REVERSE'")
            builderSQL.AppendLine("  ) ")
            builderSQL.AppendLine("")
            ' This ORDER BY sorts the whole union, so the grid lists transactions newest first by
            ' CashierDate.
            builderSQL.AppendLine("ORDER BY ")
            builderSQL.AppendLine("  CashierDate DESC")

            'split incoming id array
            Dim strGarnishmentIds As New List(Of String)
            For Each id As Integer In _listGarnishmentCaseFeeID
                strGarnishmentIds.Add(id.ToString())
            Next

            'join incoming garn id list back into single parameter
            Dim sGarnishmentParams As String = Join(strGarnishmentIds.ToArray, ",")

            If sGarnishmentParams.Trim.Length > 0 Then
                ' The same joined fee-ID list and case ID fill all six placeholders because each
                ' UNION ALL branch has its own pair. Both values are built from integers, so the
                ' IN list holds only digits and commas. For example, fees 12 and 15 on case 900
                ' give "IN (12,15)" and "td.CaseID = 900" in every branch.
                _Transactions.Load(String.Format(builderSQL.ToString, sGarnishmentParams, CaseObject.CaseID.ToString, sGarnishmentParams, CaseObject.CaseID.ToString, sGarnishmentParams, CaseObject.CaseID.ToString))
            End If

        End If

    End Sub

    ''' <summary>
    ''' Loads the GarnishmentCaseFeeIDs
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FindGarnishmentCaseFees()
        _listGarnishmentCaseFeeID.Clear()

        If CaseObject Is Nothing = False Then
            'load all of their case fees
            For Each cf As Business.cCaseFee In CaseObject.CaseFees
                If CourtGlobal.Globals.CourtTypeFees.IsGarnishmentFeeID(cf.FeeID, CaseObject.CourtTypeID) Then
                    'check to make sure that they are some transaction details that are garn then add the case fee id
                    If cf.AmountPaid > 0@ AndAlso _listGarnishmentCaseFeeID.Contains(cf.CaseFeeID) = False Then
                        _listGarnishmentCaseFeeID.Add(cf.CaseFeeID)
                    End If
                End If
            Next
        End If
    End Sub

    Private Sub LoadFgTrans()

        If Not fgTrans.Disposing AndAlso Not fgTrans.IsDisposed AndAlso CaseObject IsNot Nothing AndAlso CaseObject.CourtType IsNot Nothing Then
            'Reset the Flexgrid
            fgTrans.Rows.Count = fgTrans.Rows.Fixed

            Dim row As C1.Win.C1FlexGrid.Row = Nothing
            Dim t As Business.cTransaction = Nothing
            Dim ch As Business.cCheck = Nothing


            Dim dAmtUsed As Decimal = 0@
            Dim iCheckID As Integer = 0
            Dim listIncludedChecks As New List(Of Integer)

            ' Deposit and Payment rows count only details whose fee has SpecialUseCode 19 on this
            ' court type. Check rows count only the case fees in _listGarnishmentCaseFeeID, so the
            ' two row kinds are selected by different rules.
            Dim IncludeAddlGarnShmntFees As List(Of Integer) = (From x As Business.cCourtTypeFee In CaseObject.CourtType.CourtTypeFees Where x.SpecialUseCode = 19 Select x.FeeID).ToList()

            'Loop through each transaction
            For x As Integer = 0 To _Transactions.Count - 1
                t = _Transactions.Items(x)

                dAmtUsed = 0@

                For Each garn In _listGarnishmentCaseFeeID
                    ' Magnitudes are summed across every garnishment case fee, so reverse entries
                    ' stored as negatives still add. For example, -40 on one fee and 10 on another
                    ' gives 50.
                    dAmtUsed += Math.Abs(t.TotalAppliedToCaseFee(garn))
                Next

                '******* Check transaction *******
                If t.OutgoingCheckTransaction Then
                    iCheckID = Business.cCheck.CheckIDFromTransactionID(t.TransactionID)
                    ch = New Business.cCheck(CourtGlobal.Database, CourtGlobal.Globals)
                    ch.Load(Business.cCheck.CheckIDFromTransactionID(t.TransactionID))


                    ' A non-blank native check number is preferred over the numeric one.
                    Dim strCheckNumber As String = If(ch.NativeCheckNumber.Trim.Length <> 0, ch.NativeCheckNumber, ch.CheckNumber.ToString)
                    'Check if this check has already been loaded
                    If Not listIncludedChecks.Contains(iCheckID) Then
                        'Add this check to included because we are going to include it
                        listIncludedChecks.Add(iCheckID)

                        'Make sure the total amount of the trans in the check
                        row = fgTrans.Rows.Add
                        row(eCols.Type) = "Check (outgoing)"
                        row(eCols.Status) = ch.Status.ToString
                        row(eCols.Name) = t.TransactionName
                        row(eCols.Amount) = dAmtUsed
                        'Put the check Memo in the comments field.  
                        'It should not be updateable and will not be stored to the DB.
                        row(eCols.Comment) = t.Comment

                        'Show more information for the various check status
                        row.UserData = ch
                        Select Case ch.Status
                            Case Business.eCheckStatus.Printed
                                row(eCols.CashierDate) = t.CreateDate
                            Case Business.eCheckStatus.Void
                                row(eCols.CashierDate) = t.VoidDate
                            Case Business.eCheckStatus.Mailed
                                row(eCols.CashierDate) = t.CashierDate
                                ' Mailed rows read like "Mailed Check# 1234" without a native
                                ' number and "Check# 1234" with one.
                                If ch.NativeCheckNumber.Trim.Length = 0 Then
                                    row(eCols.Status) = String.Format("{0} {1}", row(eCols.Status).ToString, String.Concat("Check# ", strCheckNumber))
                                Else
                                    row(eCols.Status) = String.Format("{0}", String.Concat("Check# ", strCheckNumber))
                                End If

                            Case Business.eCheckStatus.NonNativeProcessing
                                row(eCols.CashierDate) = t.CreateDate
                            Case Business.eCheckStatus.Reconciled
                                row(eCols.CashierDate) = t.CashierDate
                                ' Reconciled rows show the check number and the reconcile date
                                ' instead of the status name.
                                row(eCols.Status) = String.Format("Check# {0} CLEARED ON {1}", strCheckNumber, ch.ReconcileDate.ToShortDateString)
                            Case Else
                                'Do nothing
                        End Select
                    Else
                        Dim i As Integer = Me.FindRowIndexByCheckId(ch.CheckID)
                        ' FindRowIndexByCheckId returns -1 when no row holds this check. In that
                        ' case the amount is not shown, though it is still counted in Used below.
                        If i > 0 Then
                            fgTrans.Rows(i).Item(eCols.Amount) = CDec(fgTrans.Rows(i).Item(eCols.Amount)) + dAmtUsed
                            fgTrans.Update()
                        End If
                    End If
                    'Calculate Cash Balance
                    If ch.VoidDate = Date.MinValue Then
                        Used += dAmtUsed
                    End If
                    If row Is Nothing OrElse row.UserData IsNot ch Then ch.Dispose()
                Else
                    '******* Regular transaction *******
                    Dim dAmtUsedOnly As Decimal = 0@
                    Dim dAmtPaidOnly As Decimal = 0@
                    'sum up the deposits and usages
                    For Each td As Business.cTransactionDetail In t.TransactionDetails
                        'Make sure the garnishment fees of this case are selected before adding this to the total deposited
                        If IncludeAddlGarnShmntFees.Contains(td.FeeID) AndAlso td.CaseID = _Case.CaseID Then
                            ' Normal entries count as deposits and Reverse entries as payments.
                            ' One transaction can therefore produce both a Deposit row and a
                            ' Payment row.
                            Select Case td.eEntryType
                                Case Business.eEntryType.Normal
                                    dAmtPaidOnly += td.AmountPaid
                                Case Business.eEntryType.Reverse
                                    dAmtUsedOnly += td.AmountPaid
                                Case Else
                                    'Do nothing
                            End Select
                        End If
                    Next

                    ' Rows are added only for non-zero sums, so a transaction with nothing
                    ' relevant leaves no row.
                    If dAmtPaidOnly > 0@ Then
                        'Make sure the total amount of the trans deposited
                        row = fgTrans.Rows.Add
                        row(eCols.Type) = "Deposit"
                        row(eCols.Status) = t.Status
                        row(eCols.CashierDate) = t.CashierDate
                        row(eCols.Name) = t.TransactionName
                        row(eCols.Amount) = dAmtPaidOnly
                        'Put the check Memo in the comments field.  
                        'It should not be updateable and will not be stored to the DB.
                        row(eCols.Comment) = t.Comment

                        row.UserData = t
                        Deposited += dAmtPaidOnly
                    End If
                    If dAmtUsedOnly > 0@ Then
                        'Make sure the total amount of the trans used
                        row = fgTrans.Rows.Add

                        row(eCols.Type) = "Payment"
                        row(eCols.Status) = t.Status
                        row(eCols.CashierDate) = t.CashierDate
                        row(eCols.Name) = t.TransactionName
                        row(eCols.Amount) = dAmtUsedOnly
                        'Put the check Memo in the comments field.  
                        'It should not be updateable and will not be stored to the DB.
                        row(eCols.Comment) = t.Comment

                        row.UserData = t
                        Used += dAmtUsedOnly
                    End If
                End If
                t = Nothing
            Next
            t = Nothing
            row = Nothing
            ch = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Clears the userdata off the rows inside the fgTrans
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ClearfgTrans()
        If fgTrans.IsDisposed = False AndAlso fgTrans.Disposing = False Then
            ' References are dropped from UserData before the rows are removed.
            For Each r As C1.Win.C1FlexGrid.Row In fgTrans.Rows
                r.UserData = Nothing
            Next
            fgTrans.Rows.Count = fgTrans.Rows.Fixed
        End If
    End Sub

    ''' <summary>
    ''' Find the row with this Check
    ''' </summary>
    ''' <param name="checkID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindRowIndexByCheckId(ByVal checkID As Integer) As Integer
        'Find the check's row
        For x As Integer = 0 To fgTrans.Rows.Count - 1
            ' Only check rows carry a cCheck in UserData. Deposit and Payment rows carry a
            ' cTransaction.
            If fgTrans.Rows(x).UserData Is Nothing = False AndAlso TypeOf fgTrans.Rows(x).UserData Is Business.cCheck Then
                If DirectCast(fgTrans.Rows(x).UserData, Business.cCheck).CheckID = checkID Then
                    Return x
                End If
            End If
        Next
        'We didn't find it
        Return -1
    End Function

    '********************************************************************************
    ' Routine:      btnCreateCheck_Click
    ' Description:  Create a new check for a refund of some case fee(s)
    '********************************************************************************
    Private Sub btnCreateCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateCheck.Click

        'Make sure this user has the right to create a Garnishment Refund
        If CourtGlobal.CheckRights(CaseObject.ToBaseItem, "Release Garnishment Funds", "GarnishmentReleaseFunds") Then
            Using oFrm As New frmRegistryCheck(CaseObject.CaseID, Deposited - Used, True)
                oFrm.Name = "frmGarnishmentCheck"
                oFrm.Text = "Garnishment"
                If oFrm.ShowDialog = DialogResult.OK Then
                    Dim ocheck As Business.cCheck = Nothing
                    Dim otrans As Business.cTransaction = Nothing
                    Dim tempCaseFee As Business.cCaseFee = Nothing

                    'Setup frmCheck object
                    With oFrm
                        Dim dAmountTotal As Decimal = FENRIZALib.Conversion.CDecFromObj(.txtAmount.Text)
                        Dim dTotalRemainingToPay As Decimal = dAmountTotal
                        'Setup the check and trans objects
                        ocheck = New Business.cCheck(CourtGlobal.Database, CourtGlobal.Globals, CourtGlobal.Globals.CourtTypes(CaseObject.CourtTypeID).GarnishmentCheckAccountID, .txtName.Text.Trim, .txtAddress1.Text.Trim, .txtAddress2.Text.Trim, .txtCity.Text.Trim, .txtState.Text.Trim, .txtZip.Text.Trim)
                        'Disburse immediately?
                        ocheck.DisburseImmediately = .chkImmediate.Checked
                        ' The check is saved once here, before any details exist. It is saved
                        ' again at the end after its detail and CreateDate are set.
                        ocheck.Save()
                        Dim amtUsedForOnlyGarn As Decimal = 0@
                        Dim dAmountToDisperse As Decimal = 0@
                        Dim dTotalAppliedToThisCaseFee As Decimal = 0@
                        otrans = New Business.cTransaction(CourtGlobal.Database, CourtGlobal.Globals)
                        otrans.TransactionName = .txtName.Text.Trim
                        otrans.Address1 = .txtAddress1.Text.Trim
                        otrans.Address2 = .txtAddress2.Text.Trim
                        otrans.City = .txtCity.Text.Trim
                        otrans.State = .txtState.Text.Trim
                        otrans.Zip = .txtZip.Text.Trim
                        'Memo saying this check is for the reversal of the Garnishment fee
                        otrans.Comment = .txtComment.Text.Trim
                        ' The check amount is drawn from the garnishment case fees in list order
                        ' until it is covered. For example, a request of 100 against fees with 60
                        ' and 80 still available takes 60 from the first and 40 from the second.
                        For Each iGarnishmentCaseFeeID As Integer In _listGarnishmentCaseFeeID
                            If dTotalRemainingToPay > 0@ Then

                                'Retrieve case fee object
                                tempCaseFee = CaseObject.CaseFees.Item(iGarnishmentCaseFeeID)

                                'Compute the amount of the case fee that has been used to make checks
                                amtUsedForOnlyGarn = Business.cCaseFee.AmountUsedForChecks(iGarnishmentCaseFeeID)

                                'Compute the total amount remaining to be used from the current case fee by subtracting every other check and normal transaction that have already occured (and have been voided)
                                'This is assuming that amtUsedForOnlyGarn is larger then tempCaseFee.AmountPaid because the normal transactions 
                                dAmountToDisperse = tempCaseFee.AmountPaid - amtUsedForOnlyGarn
                                ' Fees with nothing left to disburse are skipped without reducing
                                ' the remaining amount.
                                If dAmountToDisperse > 0@ Then
                                    If dAmountToDisperse >= dTotalRemainingToPay Then
                                        'we can't use more then the max
                                        'calculate how much we can take out from this case fee
                                        dTotalAppliedToThisCaseFee = dTotalRemainingToPay
                                    Else
                                        'Take out the remaining funds available to disperse from the case fee as possible because this case fee won't cover the entire reversal amount
                                        dTotalAppliedToThisCaseFee = dAmountToDisperse
                                    End If
                                    'Enter the amount that they gave us as paying back to the Case Fee
                                    otrans.AddCaseFeeDetail(dTotalAppliedToThisCaseFee, tempCaseFee, Business.eEntryType.Reverse, Nothing, CourtGlobal.Globals.CheckAccounts.Item(CourtGlobal.Globals.CourtTypes(CaseObject.CourtTypeID).GarnishmentCheckAccountID).MasterGLID, "", 0, Nothing)
                                    ' When this fee is in mismatch, a TRANSFER payment of the same
                                    ' amount is added. A Normal and a Reverse detail of equal
                                    ' amount are also added on the garnishment check account's
                                    ' fee, and that pair nets to zero.
                                    If tempCaseFee.GarnishmentMismatch() Then
                                        'Enter the transfer of pulling funds to pay for the issue to balance
                                        otrans.AddPayment(CourtGlobal.Globals.PaymentTypes.GetByPaymentType("TRANSFER"), dTotalAppliedToThisCaseFee, "Payment from Garnishment Case Fee " & tempCaseFee.CaseFeeID)
                                        'Enter the transfer of pulling funds to pay for the issue in from the check fee to balance
                                        Dim oCheckAccount As Business.cCheckAccount = CourtGlobal.Globals.CheckAccounts.Item(tempCaseFee.ParentCaseFees.ParentCase.CourtType.GarnishmentCheckAccountID)
                                        otrans.AddFeeDetail(CourtGlobal.Globals.Fees.Item(oCheckAccount.FeeID), 1, dTotalAppliedToThisCaseFee, Business.eEntryType.Normal, Nothing, "")
                                        otrans.AddFeeDetail(CourtGlobal.Globals.Fees.Item(oCheckAccount.FeeID), 1, dTotalAppliedToThisCaseFee, Business.eEntryType.Reverse, Nothing, "")
                                        oCheckAccount = Nothing

                                    End If
                                    'Remove amount that was refunded to the Case Fee from the total check amount (calculated by subtracting the amount removed from the case fee from the total amount to issue to user)
                                    ' this reduces the amount left to disperse every time it loops around OR stays the same if this case fee is not used at all to pay for this reversal
                                    dTotalRemainingToPay -= dTotalAppliedToThisCaseFee
                                End If
                            End If
                        Next

                        ' The transaction is saved before the check detail is added, so
                        ' otrans.TransactionID is available for the link.
                        otrans.SaveTransaction(False, Business.eTransactionStatus.Completed, Date.MinValue)

                        Dim oCaseDocket As Business.cCaseDocket = oFrm.SelectedCaseDocket
                        If oCaseDocket IsNot Nothing Then
                            ocheck.AddDetail(CaseObject.CaseID, 0, 0, dAmountTotal, "Garnishment Check", otrans.TransactionID, 0, oFrm.SelectedCaseDocket.CaseDocketID, "")
                            ' Linking the check to a docket entry marks that entry Disbursed and
                            ' saves it straight away.
                            oFrm.SelectedCaseDocket.GarnishmentFlagEnum = Business.eGarnishmentFlag.Disbursed
                            oFrm.SelectedCaseDocket.Save()
                            ' The image link is written only for a docket entry that already has a
                            ' stored ID.
                            If oCaseDocket.CaseDocketID > 0 Then
                                'SAVE the check detail to the docket screen
                                Using o As New Business.cCheckDetailImage(CourtGlobal.Database, CourtGlobal.Globals)
                                    o.SourceTableName = "tblCaseDocket"
                                    o.SourceTableID = oCaseDocket.CaseDocketID
                                    ' This is the detail added just above, because the check had
                                    ' no details before it.
                                    o.CheckDetailID = ocheck.CheckDetails.ElementAt(0).CheckDetailID
                                    o.Save()
                                End Using
                            End If
                        Else
                            ocheck.AddDetail(CaseObject.CaseID, 0, 0, dAmountTotal, "Garnishment Check", otrans.TransactionID, 0, 0, "")
                        End If

                        'Save the check
                        ocheck.CreateDate = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime
                        ocheck.Save()
                    End With

                    'check when this was created so that we have no conflicts
                    SetupDisplay()

                End If
            End Using

            'make sure the docket control refreshes
            If _ucCaseDocketGridControl IsNot Nothing Then
                ' Docket flags changed, so the case's docket list is reloaded before the docket
                ' grid is redrawn.
                _Case.CaseDockets.Refresh()
                _ucCaseDocketGridControl.RefreshControl(_Case)
            End If
        End If
    End Sub

    Private Sub ucRegistry_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        ' The handler added in the constructor must be removed here. Otherwise the event source
        ' keeps this control alive and calls into it after disposal.
        RemoveHandler frmChecks.CheckModified, AddressOf HandleCheckModified
        'Remove all user datas because they are objects 
        ClearfgTrans()
        _Case = Nothing
        If _Transactions Is Nothing = False Then _Transactions.Dispose()
    End Sub

    Private _ReadOnly As Boolean = False
    Public Property [ReadOnly]() As Boolean
        Get
            Return _ReadOnly
        End Get
        Set(ByVal value As Boolean)
            _ReadOnly = value
            ' ReadOnly affects only these two controls. Grid comment editing is governed
            ' separately.
            btnCreateCheck.Enabled = Not value
            chkNeedToDisburseFunds.Enabled = Not value
        End Set
    End Property
#End Region

    Private Sub cmsMenu_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsMenu.Opening

        If fgTrans.Row >= 0 Then
            ' Edit Check is enabled only on rows whose Type contains "check" and whose Status text
            ' is not exactly "mailed".
            EditCheckToolStripMenuItem.Enabled = ((fgTrans.Rows(fgTrans.Row).Item(eCols.Status)).ToString.ToLower.Equals("mailed") = False AndAlso (fgTrans.Rows(fgTrans.Row).Item(eCols.Type)).ToString.ToLower.Contains("check"))

        End If

    End Sub

    Private Sub EditCheckToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditCheckToolStripMenuItem.Click

    End Sub

    Public Overrides Sub Refresh()
        If _Case Is Nothing = False Then
            _Case.CaseDockets.Refresh()
        End If


        If _ucCaseDocketGridControl IsNot Nothing Then
            _ucCaseDocketGridControl.RefreshControl(_Case)
        End If

        MyBase.Refresh()
    End Sub

    ''' <summary>
    ''' Gets the Check Details if the specified row is a check row.
    ''' </summary>
    ''' <param name="rowIndex">The index of the row to attempt to retrieve a check.</param>
    ''' <returns></returns>
    Private Function GetCheckDetailsFromRow(ByVal rowIndex As Integer) As IEnumerable(Of Business.cCheckDetail)
        ' Nothing is returned for non-check rows or when no transactions are loaded, so callers
        ' must test for it.
        If (_Transactions.Count() > 0) AndAlso (fgTrans.Rows(rowIndex).UserData IsNot Nothing) AndAlso (TypeOf fgTrans.Rows(rowIndex).UserData Is Business.cCheck) Then
            ' Only details whose transaction is loaded here and is an outgoing check transaction
            ' are returned.
            Return From detail As Business.cCheckDetail In DirectCast((DirectCast(fgTrans.Rows(rowIndex).UserData, Business.cCheck)).CheckDetails, IEnumerable(Of Business.cCheckDetail))
                   Where detail.TransactionID > 0 AndAlso _Transactions.GetByTransactionID(detail.TransactionID) IsNot Nothing AndAlso _Transactions.GetByTransactionID(detail.TransactionID).OutgoingCheckTransaction = True
        End If

        Return Nothing
    End Function

    Private Sub fgTrans_AfterEdit(sender As System.Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgTrans.AfterEdit
        Select Case e.Col
            Case eCols.Comment
                If TypeOf fgTrans.Rows(e.Row).UserData Is Business.cTransaction Then
                    CType(fgTrans.Rows(e.Row).UserData, Business.cTransaction).Comment = Convert.ToString(fgTrans.Rows(e.Row).Item(e.Col))
                Else
                    For Each checkDetail As Business.cCheckDetail In GetCheckDetailsFromRow(e.Row)
                        _Transactions.GetByTransactionID(checkDetail.TransactionID).Comment = Convert.ToString(fgTrans.Rows(e.Row).Item(e.Col))
                    Next

                End If

                ' The whole collection is saved after each comment edit.
                _Transactions.Save()
        End Select
    End Sub

    Private Sub fgTrans_StartEdit(sender As System.Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgTrans.StartEdit
        Select Case e.Col
            Case eCols.Comment
                If fgTrans.Rows(e.Row).UserData IsNot Nothing AndAlso TypeOf fgTrans.Rows(e.Row).UserData Is Business.cTransaction Then
                    ' Editing a Deposit or Payment comment requires the override dialog to return
                    ' OK.
                    Using oFrm As New frmOverride(CType(fgTrans.Rows(e.Row).UserData, FENRIZABaseClassItem), "Edit Regitry Comment")
                        If oFrm.ShowDialog <> DialogResult.OK Then
                            e.Cancel = True
                        End If
                    End Using
                Else
                    Dim qryCheckDetails As IEnumerable(Of Business.cCheckDetail) = GetCheckDetailsFromRow(e.Row)

                    If qryCheckDetails IsNot Nothing Then
                        ' Check-row comments also need the RegistryAllowCommentEdit right.
                        If CourtGlobal.CurrentUser.Rights.OnlyCanAccess("RegistryAllowCommentEdit") Then
                            If qryCheckDetails.Count > 0 Then
                                Using oFrm = New frmOverride(_Transactions.GetByTransactionID(qryCheckDetails.ElementAtOrDefault(0).TransactionID), "Edit Regitry Comment")
                                    If oFrm.ShowDialog <> DialogResult.OK Then
                                        e.Cancel = True

                                    End If
                                End Using
                            Else
                                e.Cancel = True
                                Exit Sub
                            End If
                        Else
                            MessageBox.Show("Insufficient right to edit the Registry comment.", "Registry", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            e.Cancel = True
                            ' After one refusal, the Comment column stays locked for every row for
                            ' the life of this control.
                            fgTrans.Cols(e.Col).AllowEditing = False
                        End If
                    End If
                End If
        End Select


    End Sub

End Class
