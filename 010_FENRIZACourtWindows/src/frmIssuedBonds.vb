' Lists receipts (transactions) for the issue-bonds fee and lets the user match them against
' issued case bonds. Picking pending or posted status reloads the receipt combo. Picking a receipt
' loads the bonds whose IssuedBondTransactionID points at it into the grid. The bond total and the
' receipt total are kept in properties whose setters recolor the labels and enable Post only when
' the two totals match and are positive. The _loadingcontrol and _loadingReceipts flags stop event
' handlers from running during bulk loads. The grid row's UserData is what ties a row to its bond
' for selection, refresh and removal.
Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinToolbars
Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo

Public Class frmIssuedBonds

    ''' <summary>
    ''' Bonds for the current receipt. Reached through CaseBonds, which rebuilds it when
    ''' ClearCaseBonds has set it to Nothing.
    ''' </summary>
    Private WithEvents _casebonds As cCaseBonds = Nothing
    ''' <summary>
    ''' Holds the loaded transactions keyed by ID. cboReceipts_SelectedIndexChanged looks up the
    ''' combo's value here. Entries are disposed by ClearReceiptCollection.
    ''' </summary>
    Private _receipts As New Dictionary(Of Integer, cTransaction)
    Private WithEvents _uccasebond As ucCaseBond = Nothing
    Private WithEvents _selectedCasebond As cCaseBond = Nothing
    Private _bondTotal As Decimal = 0
    Private _receiptTotal As Decimal = 0
    Private _selectedReceipt As cTransaction = Nothing
    ''' <summary>
    ''' True while LoadReceiptDropDown rebinds the combo, so the binding's own index changes don't
    ''' reload bonds.
    ''' </summary>
    Private _loadingReceipts As Boolean = False
    Private _feeIDs As String = String.Empty
    Private _transactionStatus As String = "PENDINGTRANS"
    ''' <summary>
    ''' Starts True so that frmIssuedBonds_Load can check radPending without the radio handler
    ''' reloading receipts a second time.
    ''' </summary>
    Private _loadingcontrol As Boolean = True

    Public Sub New()
        InitializeComponent()
        SetupDisplay()
    End Sub

#Region "Properties"

    Private Property SelectedReceipt() As cTransaction
        Get
            Return _selectedReceipt
        End Get
        Set(ByVal value As cTransaction)
            _selectedReceipt = value
        End Set
    End Property

    ''' <summary>
    ''' Setting either total re-runs the label and Post-button logic, so totals must be assigned
    ''' through the properties rather than the fields.
    ''' </summary>
    Private Property BondTotal() As Decimal
        Get
            Return _bondTotal
        End Get
        Set(ByVal value As Decimal)
            _bondTotal = value
            SetBondLabel()
            SetPostBondsEnabled()
        End Set
    End Property

    Private Property ReceiptTotal() As Decimal
        Get
            Return _receiptTotal
        End Get
        Set(ByVal value As Decimal)
            _receiptTotal = value
            SetReceiptLabel()
            SetPostBondsEnabled()
        End Set
    End Property

    ''' <summary>
    ''' Built on first use with the bond selected at that moment. Restored UI settings are loaded
    ''' and its options menu is hidden.
    ''' </summary>
    Private ReadOnly Property CaseBondControl() As ucCaseBond
        Get
            If _uccasebond Is Nothing Then
                _uccasebond = New ucCaseBond(SelectedCaseBond)
                pnlCaseBondControl.Controls.Add(_uccasebond)
                _uccasebond.Dock = DockStyle.Fill

                DradaNo.PersistUI.PersistLoadControlData(_uccasebond, String.Empty)

                _uccasebond.BringToFront()
                _uccasebond.utmMain.Tools("menuOptions").SharedProps.Visible = False

            End If

            Return _uccasebond

        End Get
    End Property

    Private ReadOnly Property CaseBonds() As cCaseBonds
        Get
            If _casebonds Is Nothing Then
                _casebonds = New cCaseBonds(CourtGlobal.Database, CourtGlobal.Globals)
            End If

            Return _casebonds

        End Get
    End Property

    ''' <summary>
    ''' The outgoing bond is saved on every assignment, even when the same bond is assigned again.
    ''' Only a different value is pushed to the editor control. Row changes, RemoveBond and receipt
    ''' changes all save the prior bond through this setter.
    ''' </summary>
    Private Property SelectedCaseBond() As cCaseBond
        Get
            Return _selectedCasebond
        End Get
        Set(ByVal value As cCaseBond)
            If _selectedCasebond IsNot Nothing Then
                _selectedCasebond.Save()
            End If

            If _selectedCasebond IsNot value Then
                _selectedCasebond = value
                CaseBondControl.CaseBond = _selectedCasebond
            End If

        End Set
    End Property

#End Region

#Region "Form Events"

    ''' <summary>
    ''' Clears grid references, combo items and receipts before disposing the bond collection, so
    ''' nothing in the UI still points at disposed objects.
    ''' </summary>
    Private Sub frmIssuedBonds_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        Clearfg()
        ClearcboReceiptNumber()
        ClearReceiptCollection()

        CaseBonds.Dispose()
        _casebonds = Nothing

        _selectedCasebond = Nothing
        _selectedReceipt = Nothing
    End Sub

    ''' <summary>
    ''' Saves the bond being edited, since the setter only saves when the selection changes.
    ''' </summary>
    Private Sub frmIssuedBonds_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If _selectedCasebond IsNot Nothing Then
            _selectedCasebond.Save()
        End If
    End Sub

    Private Sub frmIssuedBonds_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            _loadingcontrol = True
            LoadReceiptDropDown()
            ' Forcing the index to -1 and then 0 makes a real index change after _receipts is
            ' filled. That runs cboReceipts_SelectedIndexChanged and loads the first receipt's
            ' bonds.
            cboReceipts.SelectedIndex = -1
            If _receipts.Count > 0 Then
                cboReceipts.SelectedIndex = 0
            End If
            radPending.Checked = True
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        Finally
            _loadingcontrol = False
            ' Selecting row 1 raises AfterRowColChange, which binds the first bond to the editor.
            If fg.Rows.Count > 1 Then
                fg.Select(1, 0)
            End If
        End Try


    End Sub


    ''' <summary>
    ''' Posts the receipt first, then marks every bond READYTOPOST, stamps it with the receipt
    ''' number and posts it as a cash bond deposit. The bonds use the receipt's CashierDate, read
    ''' after the receipt's Post call.
    ''' </summary>
    Private Sub PostBonds()
        If SelectedReceipt IsNot Nothing Then
            'Post bonds
            Dim OKToPostDate As DateTime = DateTime.MinValue
            ' Only the first bond's type decides the receipt post date. If that type defaults to
            ' its issue date, that bond's DateIssued is used. Otherwise DateTime.MinValue is
            ' passed.
            If CaseBonds.Count > 0 Then
                Dim bondtype As cBondType = CourtGlobal.Globals.BondTypes(CaseBonds.Items(0).BondTypeID)
                If bondtype IsNot Nothing Then
                    If bondtype.DefaultPostDateToIssueDate = True Then
                        OKToPostDate = CaseBonds.Items(0).DateIssued
                    End If
                End If
            End If

            SelectedReceipt.Post(OKToPostDate)

            'Post case bond to set status to deposited hold
            Dim postdate As Date = SelectedReceipt.CashierDate

            For Each bond As cCaseBond In CaseBonds
                bond.HoldFeeReceiptNumber = SelectedReceipt.ReceiptNumber
                bond.CurrentBondStatus = CourtGlobal.Globals.BondStatuses.GetByBondStatus("READYTOPOST")
                bond.Post(CourtGlobal.Globals.PaymentTypes.GetByPaymentType("CASH BOND DEPOSIT"), postdate)
            Next

        End If

    End Sub


    Private Sub SetBondLabel()
        ' Math.Round on a Decimal rounds half to even, so 2.345 shows as "$2.34".
        lblBondTotal.Text = String.Format("${0}", Math.Round(BondTotal, 2))
    End Sub

    Private Sub SetReceiptLabel()
        lblReceiptTotal.Text = String.Format("${0}", Math.Round(ReceiptTotal, 2))
    End Sub

    ''' <summary>
    ''' Example: bonds 100 + 50 against a receipt of 150 enables Post and turns the labels green. A
    ''' receipt of 0 against bonds of 0 leaves the labels green but Post disabled, because the total
    ''' must be above zero.
    ''' </summary>
    Private Sub SetPostBondsEnabled()
        utmTrans.Tools("Post").SharedProps.Enabled = ReceiptTotal = BondTotal AndAlso ReceiptTotal > 0

        If ReceiptTotal <> BondTotal Then
            lblReceiptTotal.ForeColor = Color.Red
            lblBondTotal.ForeColor = Color.Red
        Else
            lblReceiptTotal.ForeColor = Color.Green
            lblBondTotal.ForeColor = Color.Green
        End If
        lblReceiptTotal.Refresh()
        lblBondTotal.Refresh()

    End Sub

    Private Sub CreateCasebondControl(ByVal caseBond As cCaseBond)
        If _uccasebond Is Nothing Then
            _uccasebond = New ucCaseBond(caseBond)
            pnlCaseBondControl.Controls.Add(_uccasebond)
            _uccasebond.Dock = DockStyle.Fill

            DradaNo.PersistUI.PersistLoadControlData(_uccasebond, String.Empty)

            _uccasebond.BringToFront()
            _uccasebond.utmMain.Tools("menuOptions").SharedProps.Visible = False
        Else
            SelectedCaseBond = caseBond
        End If
    End Sub


    Private Sub SetupDisplay()
        ClearCaseBonds()
    End Sub

    ''' <summary>
    ''' Rebuilds _receipts and the combo from the "ReceiptNumberForBondsISSUED" query, filtered by
    ''' the NONCASE court type's issue-bonds fee and the current status. Results are sorted newest
    ''' CreateDate first. A fee ID of 0 leaves both empty and exits. The Finally block still resets
    ''' the flag and the cursor.
    ''' </summary>
    Private Sub LoadReceiptDropDown()
        Try
            _loadingReceipts = True
            Application.UseWaitCursor = True
            ClearReceiptCollection()
            ClearcboReceiptNumber()

            Dim issueBondsFeeID As Integer = CourtGlobal.Globals.CourtTypes.GetByCourtType("NONCASE").IssueBondsFeeID
            If issueBondsFeeID = 0 Then
                MessageBox.Show("There is no fee marked as the IssueBondsFeeID.  Please contact FENRIZA.", "Cannot Find Receipts", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Dim qry As cQuery = CourtGlobal.Globals.Queries.GetQueryByKey("ReceiptNumberForBondsISSUED")
            Dim transes As New cTransactions(CourtGlobal.Database, CourtGlobal.Globals)
            If qry IsNot Nothing Then

                Dim qr As cQueryReplace = Nothing
                ' Text replacements are evaluated into the query text. ClearQueryFieldValues
                ' afterward resets the shared query object for its next use.
                qr = New cQueryReplace("@IssueBondsFeeID", issueBondsFeeID.ToString, False)
                qry.AddTextReplacement(qr)

                qr = New cQueryReplace("@TransStatus", _transactionStatus, False)
                qry.AddTextReplacement(qr)

                transes.Load(qry.GetQueryTextWithEvaluatedQueryFields)
                transes.Sort("CreateDate DESC")

                qry.ClearQueryFieldValues(False)
                qry = Nothing
            Else
                MessageBox.Show("Query 'ReceiptNumberForBondsISSUED' is not present in the query table.  Please contact FENRIZA.", "Missing Query", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            For Each trans As cTransaction In transes
                ' Dictionary.Add throws on a repeated ID. The Catch block shows that error, and
                ' the combo is then left unbound.
                _receipts.Add(trans.ID, trans)
            Next

            Dim cbi As List(Of cComboItem) = New List(Of cComboItem)
            Dim item As cComboItem = Nothing

            For Each rept As cTransaction In transes
                ' Pending receipts show their create date. Posted ones (status "OK") show the
                ' receipt number and cashier date, for example "TRANSID: 42   RCPT#: ...
                ' CSHRDATE: ...".
                If _transactionStatus = "PENDINGTRANS" Then
                    item = New cComboItem(String.Format("TRANSID: {0}   CREATEDATE: {1}", rept.TransactionID.ToString, rept.CreateDate.ToShortDateString), rept.TransactionID)
                Else
                    item = New cComboItem(String.Format("TRANSID: {0}   RCPT#: {1}   CSHRDATE: {2}", rept.TransactionID.ToString, rept.ReceiptNumber.ToString, rept.CashierDate.ToShortDateString), rept.TransactionID)
                End If

                cbi.Add(item)
            Next

            With cboReceipts
                .DisplayMember = "Display"
                .ValueMember = "Value"
                .DataSource = cbi
            End With

            ' Clears only the temporary collection. The transactions themselves stay referenced by
            ' _receipts.
            transes.Clear()
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        Finally
            _loadingReceipts = False
            Application.UseWaitCursor = False
        End Try

    End Sub

    Private Sub ClearReceiptCollection()
        Dim e As IEnumerator
        e = _receipts.GetEnumerator
        Dim item As KeyValuePair(Of Integer, cTransaction)
        item = Nothing
        While e.MoveNext
            item = e.Current
            item.Value.Dispose()
        End While

        _receipts.Clear()

    End Sub

    Private Sub ClearcboReceiptNumber()
        ' Checks disposal state because this also runs from the Disposed handler. Each combo item
        ' is disposed before the data source is detached.
        If cboReceipts.IsDisposed = False AndAlso cboReceipts.Disposing = False Then
            If cboReceipts.DataSource IsNot Nothing Then
                Dim lst As List(Of cComboItem) = cboReceipts.DataSource
                For n As Integer = lst.Count - 1 To 0 Step -1
                    lst(n).Dispose()
                Next
                lst.Clear()
                cboReceipts.DataSource = Nothing
                lst = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Disposes every bond and the collection, then drops the reference so the next CaseBonds
    ''' access creates an empty one. Because of this, a later ComputeBondTotal sums to 0.
    ''' </summary>
    Private Sub ClearCaseBonds()
        For idx As Integer = CaseBonds.Count - 1 To 0 Step -1
            CaseBonds.Items(idx).Dispose()
        Next
        CaseBonds.Clear()
        CaseBonds.Dispose()
        _casebonds = Nothing
    End Sub


    ''' <summary>
    ''' Switching radios fires both handlers, but only the newly checked one acts.
    ''' </summary>
    Private Sub radPending_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPending.CheckedChanged
        Try
            If _loadingcontrol Then Exit Sub
            Me.Cursor = Cursors.WaitCursor

            If radPending.Checked Then
                _transactionStatus = "PENDINGTRANS"
                LoadReceiptDropDown()
                SetTools()
                cboReceipts.SelectedIndex = -1
                ' With no receipts, the index is already -1 and no event fires. The handler is
                ' then called directly so the grid and totals are cleared.
                If CType(cboReceipts.DataSource, List(Of cComboItem)).Count > 0 Then
                    cboReceipts.SelectedIndex = 0
                Else
                    cboReceipts_SelectedIndexChanged(cboReceipts, EventArgs.Empty)
                End If
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        Finally
            Me.Cursor = Cursors.Default
        End Try


    End Sub

    Private Sub radPosted_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPosted.CheckedChanged
        Try
            If _loadingcontrol Then Exit Sub
            Me.Cursor = Cursors.WaitCursor

            If radPosted.Checked Then
                _transactionStatus = "OK"
                LoadReceiptDropDown()
                SetTools()
                cboReceipts.SelectedIndex = -1
                If CType(cboReceipts.DataSource, List(Of cComboItem)).Count > 0 Then
                    cboReceipts.SelectedIndex = 0
                Else
                    cboReceipts_SelectedIndexChanged(cboReceipts, EventArgs.Empty)
                End If
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Posting and adding or removing bonds are offered only in the pending view. Assign-to-case
    ''' stays visible in both.
    ''' </summary>
    Private Sub SetTools()
        Dim bVisible As Boolean = False
        If radPending.Checked = True Then
            bVisible = True
        Else
            bVisible = False
        End If

        utmTrans.Tools("Post").SharedProps.Visible = bVisible
        utmBonds.Tools("RemoveBond").SharedProps.Visible = bVisible
        utmBonds.Tools("AddBond").SharedProps.Visible = bVisible
    End Sub

#End Region

#Region "FG Events"

    ''' <summary>
    ''' Recomputes from the whole CaseBonds collection, not from the selected rows, so any selection
    ''' change refreshes the totals and the Post state.
    ''' </summary>
    Private Sub fg_AfterSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fg.AfterSelChange
        If BugOff() Then Exit Sub
        ComputeBondTotal()
    End Sub

    Private Sub fg_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fg.AfterRowColChange
        If BugOff() Then Exit Sub

        ' Moving to a fixed row or past the last row clears the editor. The setter still saves the
        ' bond being left.
        If OuttaRange(e.NewRange.r1) Then
            SelectedCaseBond = Nothing
        Else
            SelectedCaseBond = TryCast(fg.Rows(e.NewRange.r1).UserData, cCaseBond)
        End If
    End Sub

#End Region

#Region "FG Subroutines/Functions"


    ''' <summary>
    ''' Example: with 1 fixed row and Count = 3, only indexes 1 and 2 are in range.
    ''' </summary>
    Private Function OuttaRange(ByVal index As Integer) As Boolean
        If index < fg.Rows.Fixed OrElse index >= fg.Rows.Count Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' True while the grid is disposed or disposing. Grid handlers and helpers check it so they do
    ''' nothing during teardown.
    ''' </summary>
    Private Function BugOff() As Boolean
        If fg.IsDisposed OrElse fg.Disposing Then
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' Nulls each row's UserData to drop bond references, then truncates the grid to its fixed
    ''' rows.
    ''' </summary>
    Private Sub Clearfg()
        If BugOff() Then Exit Sub

        For Each r As C1.Win.C1FlexGrid.Row In fg.Rows
            r.UserData = Nothing
        Next
        fg.Rows.Count = fg.Rows.Fixed
    End Sub

    ''' <summary>
    ''' Adds one row per bond in collection order and stores the bond in UserData. RefreshRow and
    ''' AfterRowColChange read the bond back from there.
    ''' </summary>
    Private Sub Loadfg()
        If BugOff() Then Exit Sub

        Dim r As C1.Win.C1FlexGrid.Row = Nothing

        For Each casebond As cCaseBond In CaseBonds
            'add new row
            r = fg.Rows.Add()
            r.UserData = casebond
            RefreshRow(r.Index)
        Next
        r = Nothing
    End Sub

    Private Sub RefreshRow(ByVal index As Integer)
        If BugOff() OrElse OuttaRange(index) Then Exit Sub

        Dim casebond As cCaseBond = Nothing
        Dim r As C1.Win.C1FlexGrid.Row = Nothing

        r = fg.Rows(index)
        casebond = TryCast(r.UserData, cCaseBond)

        If casebond IsNot Nothing Then
            With casebond
                r(fgCol.BondNumber) = .BondNumber
                r(fgCol.BondType) = .BondType.BondTypeCode

                r(fgCol.BondAmount) = .BondAmount

                ' An issue date equal to Nothing leaves the cell empty instead of showing a
                ' default date.
                If .DateIssued <> Nothing Then
                    r(fgCol.IssueDate) = .DateIssued
                Else
                    r(fgCol.IssueDate) = Nothing
                End If

                r(fgCol.Depositor) = .DepositorName
            End With
        End If

        casebond = Nothing
        r = Nothing

    End Sub

    ''' <summary>
    ''' Indexes must match the grid's column order. BondAmount sits after IssueDate here.
    ''' </summary>
    Private Enum fgCol
        BondNumber = 0
        BondType = 1
        IssueDate = 2
        BondAmount = 3
        Depositor = 4
    End Enum

#End Region

#Region "Calculation Routines"
    ''' <summary>
    ''' Example: bonds of 250 and 100 set BondTotal to 350. The setter then compares that with
    ''' ReceiptTotal.
    ''' </summary>
    Private Sub ComputeBondTotal()
        BondTotal = 0

        Dim total As Decimal = 0.0
        For Each bnd As cCaseBond In CaseBonds
            total = total + bnd.BondAmount
        Next

        BondTotal = total
    End Sub
#End Region

#Region "Control Events"
    ''' <summary>
    ''' Ignored while LoadReceiptDropDown is binding. The current bond is saved through the
    ''' SelectedCaseBond setter before the bonds are reloaded for the chosen receipt.
    ''' </summary>
    Private Sub cboReceipts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboReceipts.SelectedIndexChanged

        If _loadingReceipts Then Exit Sub

        If cboReceipts.SelectedIndex >= 0 Then
            SelectedReceipt = _receipts.Item(FENRIZALib.Conversion.CIntFromObj(cboReceipts.SelectedValue))
        Else
            SelectedReceipt = Nothing
        End If
        Clearfg()
        SelectedCaseBond = Nothing

        If SelectedReceipt IsNot Nothing Then
            ClearCaseBonds()
            ' Bonds are linked to a receipt by IssuedBondTransactionID.
            CaseBonds.Load(String.Format("SELECT * FROM tblCaseBond WITH (NOLOCK) WHERE IssuedBondTransactionID = {0}", SelectedReceipt.TransactionID))

            Loadfg()
            Dim transdetailscount As Integer = SelectedReceipt.TransactionDetails.Count

            ' Details are loaded on demand if the receipt has none in memory yet.
            If transdetailscount = 0 Then
                SelectedReceipt.TransactionDetails.Load()
                transdetailscount = SelectedReceipt.TransactionDetails.Count
            End If

            If transdetailscount > 0 Then
                ' The receipt total is the first detail's TotalFee only. With no details,
                ' ReceiptTotal is 0.
                ReceiptTotal = SelectedReceipt.TransactionDetails.Items(0).TotalFee
            Else
                ReceiptTotal = 0
            End If

            ' The bond total is not set here directly. Selecting row 0 and then row 1 makes a real
            ' row and selection change, and the grid events recompute BondTotal and bind the first
            ' bond.
            If fg.Rows.Count > 1 Then
                fg.Select(0, 0)
                Try
                    fg.Select(1, 0)
                Catch ex As Exception
                    'Do nothing
                End Try

            End If

        Else
            ClearCaseBonds()
            ComputeBondTotal()
            ReceiptTotal = 0
        End If

    End Sub

#End Region

#Region "Toolbar Events"

    ''' <summary>
    ''' Tool keys not listed here are ignored.
    ''' </summary>
    Private Sub utmTrans_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmTrans.ToolClick
        Select Case e.Tool.Key
            Case "Post"
                PostBonds()
            Case "Images"
                ShowReceiptImages()

            Case Else

        End Select
    End Sub

    Private Sub utmBonds_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmBonds.ToolClick
        Select Case e.Tool.Key
            Case "RemoveBond"
                RemoveBond()
            Case "AddBond"
                AddBond()
            Case "AssignToCase"
                PerformCaseSearch()
            Case Else

        End Select
    End Sub
#End Region

#Region "Toolbar Subroutines/Functions"
    Private Sub ShowReceiptImages()

        If SelectedReceipt Is Nothing Then
            MessageBox.Show("Cannot view images until a transaction is selected.", "Cannot View Images", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Documents are reloaded so the dialog shows the receipt's current images. The list key
        ' has the form "table|ID".
        SelectedReceipt.ReloadDocuments()

        Dim translist As New Collections.Specialized.ListDictionary
        translist.Add(SelectedReceipt.GetTableName & "|" & SelectedReceipt.ID.ToString, SelectedReceipt)

        Using frm As New frmImageControl(translist, ucImage.eActionMode.None, ucImage.eReplaceMode.None)
            frm.btnSearch.Visible = False
            frm.txtCaseNumber.Visible = False
            frm.lblUCN.Visible = False
            frm.btnSearch.Visible = False
            frm.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Clears the bond's link to the receipt, then removes it from the collection and from the
    ''' grid's current row. The next statements move the grid row, which goes through the
    ''' SelectedCaseBond setter that saves the outgoing bond. The bond is disposed only after
    ''' nothing in the grid or collection refers to it.
    ''' </summary>
    Public Sub RemoveBond()
        If SelectedCaseBond Is Nothing Then
            MessageBox.Show("Please select casebond", "Cannot Perform Action", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        SelectedCaseBond.IssuedBondTransactionID = 0
        Dim cb As cCaseBond = SelectedCaseBond
        CaseBonds.Remove(cb)
        fg.Rows(fg.Row).UserData = Nothing
        fg.Rows.Remove(fg.Row)

        ComputeBondTotal()
        SetPostBondsEnabled()
        fg.Row = -1
        If fg.Rows.Count > fg.Rows.Fixed Then
            fg.Row = fg.Rows.Fixed
        End If
        cb.Dispose()
    End Sub
    ''' <summary>
    ''' Refuses bonds that already have a CaseID. The defendant name is split on spaces to prefill
    ''' the case search. "SMITH, JOHN A" gives last SMITH, first JOHN, middle A. "JOHN A SMITH"
    ''' gives last SMITH, first JOHN, and the middle word is dropped. "JOHN SMITH" gives last SMITH,
    ''' first JOHN.
    ''' </summary>
    Public Sub PerformCaseSearch()
        Dim bondNumber As cCaseBond = SelectedCaseBond
        If bondNumber Is Nothing Then
            MessageBox.Show("Please select casebond", "Cannot Perform Action", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If bondNumber.CaseID > 0 Then
            MessageBox.Show(String.Format("This bond is already assigned to case {0}.", cCase.CaseNumberFromCaseID(bondNumber.CaseID)), "Cannot Assign", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim defendantexploded() As String = Split(bondNumber.DefendantName, " ")

        Using frm As New frmSearchCase(Nothing)

            'find words from defendant name
            Dim firstname As String = ""
            Dim middlename As String = ""
            Dim lastname As String = ""

            If bondNumber.DefendantName.Trim.Length > 0 Then

                If defendantexploded(0).Contains(",") Then

                    If defendantexploded.Length = 1 Then
                        'lastname
                        lastname = defendantexploded(0)
                        lastname = lastname.Replace(",", "")
                        frm.SearchName(lastname, "", "")
                    ElseIf defendantexploded.Length = 2 Then
                        lastname = defendantexploded(0)
                        lastname = lastname.Replace(",", "")
                        'firstname
                        firstname = defendantexploded(1)
                        frm.SearchName(lastname, firstname, "")
                    ElseIf defendantexploded.Length >= 3 Then
                        lastname = defendantexploded(0)
                        lastname = lastname.Replace(",", "")

                        'firstname
                        firstname = defendantexploded(1)

                        'middlename
                        middlename = defendantexploded(2)

                        'we'll call this one: "lastname, firstname middlename"
                        frm.SearchName(lastname, firstname, middlename)
                    End If
                Else
                    If defendantexploded.Length = 1 Then
                        frm.SearchName(defendantexploded(0), "", "")
                    ElseIf defendantexploded.Length = 2 Then
                        frm.SearchName(defendantexploded(1), defendantexploded(0), "")
                    ElseIf defendantexploded.Length >= 3 Then
                        frm.SearchName(defendantexploded(defendantexploded.Length - 1), defendantexploded(0), "")
                    End If
                End If
            End If

            If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                ' Bond types that require a charge link need exactly one chosen charge.
                ' Cancelling, or choosing none, leaves the bond unmerged. Other types merge with
                ' charge ID 0.
                If bondNumber.BondType.RequireChargeLink Then

                    Using fc As New frmSearchCaseCharges(frm.CaseFile)
                        fc.Text = String.Format("Please choose the charge to which bond# {0} (${1}) should be associated.", bondNumber.BondNumber, Format(bondNumber.BondAmount, "N"))
                        fc.SelectionMode = frmSearchCaseCharges.eSelectionMode.Single
                        fc.AllowSearchCase = False
                        If fc.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                            If fc.SelectedCharges.Count > 0 Then
                                bondNumber.MergeWithExistingCase(frm.CaseFile, fc.SelectedCharges(0).CaseChargeID)
                            End If
                        End If
                    End Using
                Else
                    bondNumber.MergeWithExistingCase(frm.CaseFile, 0)
                End If

            End If
        End Using

    End Sub

    ''' <summary>
    ''' Offers every issued bond from "System_SearchIssuedBonds" except those already on this
    ''' receipt. The bonds the user picks are linked to the receipt and added to the grid and to
    ''' CaseBonds.
    ''' </summary>
    Public Sub AddBond()
        If SelectedReceipt Is Nothing Then
            MessageBox.Show("Please select a receipt", "Cannot Add Bonds", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim bnds As cCaseBonds = New cCaseBonds(CourtGlobal.Database, CourtGlobal.Globals)
        Dim qry As cQuery = CourtGlobal.Globals.Queries.GetQueryByKey("System_SearchIssuedBonds")
        If qry Is Nothing Then
            MessageBox.Show("Missing query ""System_SearchIssuedBonds"".  Cannot search for Issued bonds to add to this batch.  Please contact Contoso Support.", "Cannot Add Issued Bond", MessageBoxButtons.OK, MessageBoxIcon.Error)
            bnds.Dispose()
            Exit Sub
        End If

        bnds.Load(qry.QueryText)

        Dim b As cCaseBond = Nothing
        ' Walks backward so removing an item doesn't shift the indexes still to be visited.
        For idx As Integer = bnds.Count - 1 To 0 Step -1
            b = bnds.Items(idx)
            If b.IssuedBondTransactionID = SelectedReceipt.TransactionID Then
                bnds.Remove(b)
                b.Dispose()
            End If

        Next

        Using frm As New frmSearchCaseBonds
            frm.CaseBonds = bnds
            frm.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
            frm.Text = "Please select the bonds you wish to add to receipt " & SelectedReceipt.TransactionID & "."
            frm.AllowSearchCase = False
            Dim r As C1.Win.C1FlexGrid.Row = Nothing
            If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then

                For Each bond As cCaseBond In frm.SelectedBonds
                    bond.IssuedBondTransactionID = SelectedReceipt.TransactionID
                    r = fg.Rows.Add

                    r.UserData = bond
                    RefreshRow(r.Index)
                    ' The Contains check keeps a bond from being added to the collection twice.
                    If Not CaseBonds.Contains(bond) Then
                        CaseBonds.Add(bond)
                    End If

                Next

                ComputeBondTotal()
                SetPostBondsEnabled()

                ' Moving to the last row selects the newly added bond through AfterRowColChange.
                fg.Row = -1
                If fg.Rows.Count >= fg.Rows.Fixed Then
                    fg.Row = fg.Rows.Count - 1
                End If
            End If
        End Using

        ' Search results the user did not pick are disposed. Picked bonds now belong to CaseBonds
        ' and stay alive.
        For idx As Integer = bnds.Count - 1 To 0 Step -1
            b = bnds.Items(idx)
            If Not CaseBonds.Contains(b) Then
                b.Dispose()
            End If
        Next
        bnds.Clear()
        bnds.Dispose()

    End Sub


#End Region

End Class
