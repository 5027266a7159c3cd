' A user control that builds agency checks for a date range. Changing either date box or the
' check-account filter reruns a query and groups its GL rows by check account and agency in an
' AgencyCheckManager. LoadGrid then shows one grid row per agency party, and moving between rows
' fills the disbursement grid below with that party's GL amounts. The toolbar can tick all rows,
' create checks for the ticked visible rows, or print reports for the current party. Party objects
' are cached in Parties across reloads and disposed only when the control is disposed.
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports FENRIZALib.Conversion
Imports C1.Win.C1FlexGrid
Imports Infragistics.Win.UltraWinToolbars

Public Class ucCreateChecks

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.Name = "ucCreateChecks"
        ' The Print popup is emptied and refilled with the forms registered for
        ' "CreateAgencyChecks". The popup is hidden when none are registered.
        PopulatePrintToolbar()
        ' SetupDisplay returns early unless both date boxes already hold values. The real load
        ' happens after the Load handler sets the default dates.
        SetupDisplay()
    End Sub
    ''' <summary>
    ''' Holds the agency of the grid's current row, set in fg_AfterRowColChange. It is passed as the
    ''' report parameter in utmMain_ToolClick.
    ''' </summary>
    Private Property CurrentParty As cParty = Nothing
    Private Sub PopulatePrintToolbar()
        Dim popUp As PopupMenuTool = CType(Me.utmMain.Tools("Print"), PopupMenuTool)
        popUp.Tools.Clear()
        CourtGlobal.PopulateFormsOnToolbar(utmMain, "CreateAgencyChecks", 0)
        If popUp.Tools.Count = 0 Then
            popUp.SharedProps.Visible = False
        End If
    End Sub
    Private Property StartDate As DateTime
    Private Property EndDate As DateTime
    Private _loading As Boolean = False
    ''' <summary>
    ''' Rebuilds the check data and the grid together. The Exit Sub inside the Try still runs the
    ''' Finally block.
    ''' </summary>
    Private Sub SetupDisplay()
        Try
            _loading = True
            If cdbEndDate.Value = Nothing OrElse cdbStartDate.Value = Nothing Then
                Exit Sub
            End If
            CreateCheckInfos()
            LoadGrid()
        Catch ex As Exception
            Throw
        Finally
            _loading = False
        End Try
    End Sub
    ''' <summary>
    ''' Defaults to the whole previous month. d minus (Day + 1) days is always the second-to-last
    ''' day of the previous month. On the 15th, for example, start becomes the 1st of the previous
    ''' month and end becomes the 1st of the current month. Any time-of-day part of the database
    ''' time is kept. Values the user already entered are not overwritten.
    ''' </summary>
    Private Sub SetDefaultDates()
        Dim d As Date = CourtGlobal.Database.GetCurrentDateTime
        Dim end_date As Date = Date.MinValue
        Dim start_date As Date = Date.MinValue
        d = d.AddDays(-1 * (d.Day + 1))
        start_date = d
        start_date = start_date.AddDays(-1 * (start_date.Day - 1))
        end_date = d.AddDays(-1 * (d.Day - 1)).AddMonths(1)
        ' End is assigned before start. Until both are set, a ValueChanged pass finds the other
        ' box empty and SetupDisplay exits early.
        If Me.cdbEndDate.Value = Nothing Then
            Me.cdbEndDate.Value = end_date
        End If
        If Me.cdbStartDate.Value = Nothing Then
            Me.cdbStartDate.Value = start_date
        End If
    End Sub
    ''' <summary>
    ''' Only active accounts whose name contains "disbursement", in any case, are offered, sorted by
    ''' name. The value -1 stands for "No Filter", and CreateCheckInfos treats it as matching every
    ''' account.
    ''' </summary>
    Private Sub PopulateCheckAccountFilter()
        Dim items As New List(Of cComboItem)
        items.Add(New cComboItem("No Filter", -1))
        For Each ca As cCheckAccount In CourtGlobal.Globals.CheckAccounts.Where(Function(x) x.Active AndAlso x.AccountName.ToLower.Contains("disbursement")).OrderBy(Function(x) x.AccountName).ToList
            items.Add(New cComboItem(ca.AccountName, ca.CheckAccountID))
        Next
        With cboCheckAccountFilter
            .DisplayMember = "Display"
            .ValueMember = "Value"
            .DataSource = items
        End With
        ' Assigning SelectedValue raises SelectedValueChanged and so calls SetupDisplay. This runs
        ' before the dates are set, so the guard there stops it.
        cboCheckAccountFilter.SelectedValue = -1
    End Sub
    Private Sub SetMonthAndYearOnButton(ByVal pdate As Date)
        btnMonthYear.Text = String.Format("{0}   {1}", MonthName(pdate.Month, False), pdate.Year.ToString)
    End Sub
    Private _checkmanager As AgencyCheckManager = Nothing
    Private CheckAccounts As New List(Of Integer)
    Private Parties As New List(Of cParty)
    ''' <summary>
    ''' Runs the AgencyChecks_BMClient query for the date range and turns each matching row into a
    ''' GLAmount in a fresh CheckManager. Both queries must exist or the user is told and nothing is
    ''' loaded. AgencyChecks_Update is only checked here and is used later by CreateCheck.
    ''' </summary>
    Private Sub CreateCheckInfos()
        Try
            System.Windows.Forms.Application.UseWaitCursor = True
            ' DoEvents lets the wait cursor appear before the query blocks the UI thread. It also
            ' lets other queued messages run.
            System.Windows.Forms.Application.DoEvents()
            Dim q As cQuery = (From x In CourtGlobal.Globals.Queries Where x.QueryKey = "AgencyChecks_BMClient").FirstOrDefault
            If q Is Nothing Then
                MessageBox.Show("Could not locate query 'AgencyChecks_BMClient'.",
                                "Cannot Create Checks",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim q2 As cQuery = (From x In CourtGlobal.Globals.Queries Where x.QueryKey = "AgencyChecks_Update").FirstOrDefault
            If q2 Is Nothing Then
                MessageBox.Show("Could not locate query 'AgencyChecks_Update'.",
                                "Cannot Create Checks",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Information)
                Exit Sub
            End If
            q.ClearQueryReplaces()
            ' Dates go into the SQL text as quoted yyyyMMdd strings, independent of the current
            ' culture's format.
            q.AddTextReplacement(New cQueryReplace("@StartDate", "'" & StartDate.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "'", False))
            q.AddTextReplacement(New cQueryReplace("@EndDate", "'" & EndDate.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "'", False))
            q.GetQueryText()
            ' The old manager is discarded before the query runs. If the result has no tables the
            ' manager stays Nothing, and LoadGrid's access through the property creates an empty
            ' one.
            ClearCheckInfos()
            Dim ds As DataSet = q.RunQuery(Nothing, Nothing)
            If CheckManager IsNot Nothing Then
                CheckManager.Dispose()
                CheckManager = Nothing
            End If
            If ds.Tables.Count > 0 Then
                Dim GLAmount As GLAmount = Nothing
                Dim CurrentAgencyID As Integer = 0
                Dim gldetailid As Integer = 0
                Dim strGlCode As String = String.Empty
                Dim sFundno As String = String.Empty
                Dim strAccountNumber As String = String.Empty
                Dim strAccountDescription As String = String.Empty
                Dim amount As Decimal = 0
                Dim checkaccountID As Integer = 0
                Dim AccountName As String = String.Empty
                Dim YearlyPayAmount As Decimal = 0
                Dim OverpaidPartyID As Integer = 0
                Dim AmountPaidToAgencyThisYear As Decimal = 0
                Dim AgencyPartyTouse As cParty = Nothing
                Dim OverpaidPartyToUse As cParty = Nothing
                Dim MasterGLID As Integer = 0
                For Each queryRow As DataRow In ds.Tables(0).Rows
                    CurrentAgencyID = CIntFromObj(queryRow.Item("AgencyID"))
                    checkaccountID = CIntFromObj(queryRow.Item("CheckAccountID"))
                    ' Rows are kept when the filter is unset or -1. Otherwise only rows whose
                    ' CheckAccountID equals the selected account are kept.
                    If cboCheckAccountFilter.SelectedValue Is Nothing OrElse
                            CIntFromObj(cboCheckAccountFilter.SelectedValue) = -1 OrElse
                            checkaccountID = CIntFromObj(cboCheckAccountFilter.SelectedValue) Then
                        gldetailid = CIntFromObj(queryRow.Item("GLDetailID"))
                        strGlCode = CStrFromObj(queryRow.Item("GlCode")).Trim
                        sFundno = CStrFromObj(queryRow.Item("FundNumber")).Trim
                        strAccountNumber = CStrFromObj(queryRow.Item("AccountNumber")).Trim
                        strAccountDescription = CStrFromObj(queryRow.Item("AccountDescription")).Trim
                        amount = CDecFromObj(queryRow.Item("Amount"))
                        YearlyPayAmount = CDecFromObj(queryRow.Item("AgencyYearlyPayAmount"))
                        OverpaidPartyID = CIntFromObj(queryRow.Item("PayAmountExceededAgencyID"))
                        AmountPaidToAgencyThisYear = CDecFromObj(queryRow.Item("AmountPaidToAgencyThisYear"))
                        MasterGLID = CIntFromObj(queryRow.Item("MasterGLID"))
                        ' Parties acts as a cache keyed by PartyID, so each agency is loaded from
                        ' the database once for the life of the control. The same cached object is
                        ' shared by every GLAmount for that agency.
                        If Parties.Where(Function(x) x.PartyID = CurrentAgencyID).FirstOrDefault IsNot Nothing Then
                            AgencyPartyTouse = Parties.Where(Function(x) x.PartyID = CurrentAgencyID).FirstOrDefault
                        Else
                            AgencyPartyTouse = New cParty(CourtGlobal.Database, CourtGlobal.Globals)
                            AgencyPartyTouse.Load(CurrentAgencyID)
                            Parties.Add(AgencyPartyTouse)
                        End If
                        ' PayAmountExceededAgencyID of 0 or less means no overpaid party.
                        ' OverpaidPartyToUse is reset to Nothing then, so a value from an earlier
                        ' row is not carried over.
                        If OverpaidPartyID > 0 Then
                            If Parties.Where(Function(x) x.PartyID = OverpaidPartyID).FirstOrDefault IsNot Nothing Then
                                OverpaidPartyToUse = Parties.Where(Function(x) x.PartyID = OverpaidPartyID).FirstOrDefault
                            Else
                                OverpaidPartyToUse = New cParty(CourtGlobal.Database, CourtGlobal.Globals)
                                OverpaidPartyToUse.Load(OverpaidPartyID)
                                Parties.Add(OverpaidPartyToUse)
                            End If
                        Else
                            OverpaidPartyToUse = Nothing
                        End If
                        AccountName = CStrFromObj(queryRow.Item("AccountName"))
                        ' The label is fund-account followed by the GL code in brackets, or the
                        ' account description when the GL code is blank. For example, fund "10",
                        ' account "4500" and an empty code with description "Fines" give "10-4500
                        ' (Fines)".
                        Dim glcodeDisplay As String = String.Format("{0}-{1} ({2})",
                                                                    sFundno,
                                                                    strAccountNumber,
                                                                    If(strGlCode.Length > 0, strGlCode, strAccountDescription))
                        GLAmount = New GLAmount(gldetailid,
                                                glcodeDisplay,
                                                checkaccountID,
                                                amount,
                                                CurrentAgencyID,
                                                AccountName,
                                                YearlyPayAmount,
                                                OverpaidPartyID,
                                                AmountPaidToAgencyThisYear,
                                                OverpaidPartyToUse,
                                                MasterGLID,
                                                AgencyPartyTouse)
                        ' Reading CheckManager creates a new manager the first time after it was
                        ' cleared. All GL amounts of one load therefore go into the same manager.
                        CheckManager.AddGLAmount(GLAmount)
                    End If
                Next
            End If
        Finally
            System.Windows.Forms.Application.UseWaitCursor = False
            System.Windows.Forms.Application.DoEvents()
        End Try
    End Sub
    Private Sub ClearCheckInfos()
        If CheckManager IsNot Nothing Then
            CheckManager.Dispose()
            CheckManager = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Only rows that are both visible after filtering and ticked in the Select column (column 1)
    ''' get a check. Each row's AgencyCheckParty comes from the UserData that LoadGrid attached.
    ''' </summary>
    Public Sub CreateChecks()
        If MessageBox.Show("Create checks for all selected parties?",
                           "Confirm Create Checks",
                           MessageBoxButtons.YesNo,
                           MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Dim acp As AgencyCheckParty = Nothing
        For i As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
            If fg.Rows(i).IsVisible AndAlso
                CBoolFromObj(fg.Rows(i).Item(1)) Then
                acp = TryCast(fg.Rows(i).UserData, AgencyCheckParty)
                If acp IsNot Nothing Then
                    CreateCheck(acp)
                End If
            End If
        Next
        MessageBox.Show("Checks are created!")
        ' Reruns the query and rebuilds the grid after the checks are written.
        SetupDisplay()
    End Sub
    ''' <summary>
    ''' Lazily creates the manager on first read. Setting it to Nothing makes the next read start a
    ''' new, empty one.
    ''' </summary>
    Private Property CheckManager() As AgencyCheckManager
        Get
            If _checkmanager Is Nothing Then
                _checkmanager = New AgencyCheckManager
            End If
            Return _checkmanager
        End Get
        Set(ByVal value As AgencyCheckManager)
            _checkmanager = value
        End Set
    End Property

    Private ReadOnly Property CheckAccountFilter As String
        Get
            Return Me.fgDisburse.FilterDefinition
        End Get
    End Property
    ''' <summary>
    ''' The transaction is created first. If it cannot be built, no check is saved for this party.
    ''' The check is saved before its details, and the ID of the first saved detail is written back
    ''' with the update query.
    ''' </summary>
    Private Sub CreateCheck(ByVal ci As AgencyCheckParty)
        Dim StartDateAsString As String = StartDate.ToShortDateString
        Dim EndDateAsString As String = EndDate.ToShortDateString
        Const strFilterCriteria As String = ""
        Dim s As String = String.Empty
        Dim newchk As New cCheck(CourtGlobal.Database, CourtGlobal.Globals, ci.CheckAccountID, ci.AgencyID, False)
        Dim agencyaddress As cPartyAddress = ci.PartyAddressToUse

        ' The payee name is built from the agency in first-last order. Address fields are copied
        ' only when the party has an address to use.
        newchk.CheckName = ci.Agency.GetFormattedCheckName(enumCheckNameFormat.FirstLast)
        If agencyaddress IsNot Nothing Then
            With agencyaddress
                newchk.Address1 = .Address1
                newchk.Address2 = .Address2
                newchk.City = .City
                newchk.State = .State
                newchk.Zip = .Zip
            End With
        End If

        Dim Transaction As cTransaction = CreateDetailTransaction(ci, ci.CheckAccountID, ci.TotalAmount, ci.AgencyID)
        If Transaction Is Nothing Then
            MessageBox.Show("Could not create a transaction for CheckAccountID = " & ci.CheckAccountID & " party = " & ci.Agency.ProperName & ".", "No Check Created", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        newchk.CheckAccountID = ci.CheckAccountID
        ' The single check detail carries the party's whole total and links the check to the new
        ' transaction through Transaction.ID.
        newchk.AddDetail(0, 0, 0, ci.TotalAmount, "Created in Create Checks", Transaction.ID, 0, 0, "")
        With newchk
            .Save()
            .CheckDetails.Save()
            Dim ID As Integer = .CheckDetails.ElementAt(0).ID
            ' The update query is matched by key in any case. Its placeholders are replaced as
            ' plain text: @GLDetailIDs with the party's comma-separated GL detail IDs, and
            ' @CheckID and @CheckDetailID with the new IDs. When the query is missing, the check
            ' stays saved without this update.
            Dim q As cQuery = (From x In CourtGlobal.Globals.Queries Where x.QueryKey.ToLower = "agencychecks_update").FirstOrDefault
            If q IsNot Nothing Then
                s = q.QueryText
                s = s.Replace("@GLDetailIDs", ci.CommaDelimitedListOfGlDetailIDS)
                s = s.Replace("@CheckID", newchk.CheckID.ToString)
                s = s.Replace("@CheckDetailID", ID.ToString)
                CourtGlobal.Database.ExecuteNonQuery(s)
            End If
        End With

    End Sub
    ''' <summary>
    ''' Builds and saves a transaction holding one credit fee line for the given amount. The fee is
    ''' the one configured on the check account. It returns Nothing, without saving, when either the
    ''' check account or its fee is not found.
    ''' </summary>
    Function CreateDetailTransaction(ByVal cp As AgencyCheckParty, ByVal caID As Integer, ByVal amount As Decimal, ByVal partyID As Integer) As cTransaction
        Dim Transaction As New cTransaction(CourtGlobal.Database, CourtGlobal.Globals)
        Dim b As New Text.StringBuilder
        b.Append("Create Agency Check for " & cp.Agency.ProperName)
        Dim checkaccount As cCheckAccount = CourtGlobal.Globals.CheckAccounts.Item(caID)
        If checkaccount Is Nothing Then Return Nothing
        Dim fee As cFee = CourtGlobal.Globals.Fees.Item(checkaccount.FeeID)
        If fee Is Nothing Then Return Nothing
        Transaction.AddFeeDetail(fee, 1, amount, eEntryType.Credit, Nothing, , b.ToString)
        With Transaction
            .TransactionName = cp.Agency.ProperName
            Dim address As cPartyAddress = cp.PartyAddressToUse
            If address IsNot Nothing Then
                .Address1 = address.Address1
                .Address2 = address.Address2
                .City = address.City
                .State = address.State
                .Zip = address.Zip
            End If
        End With
        Transaction.SaveTransaction(False)
        Return Transaction
    End Function
    ''' <summary>
    ''' True once the main grid is disposing or disposed. Every grid routine checks it before
    ''' touching rows.
    ''' </summary>
    Private Function Bugoff() As Boolean
        Return fg.IsDisposed OrElse fg.Disposing
    End Function
    ''' <summary>
    ''' Also treats the fixed header rows as out of range, so only data rows pass.
    ''' </summary>
    Private Function IndexOutOfRange(ByVal index As Integer) As Boolean
        Return Bugoff() OrElse
            index < fg.Rows.Fixed OrElse
            index >= fg.Rows.Count
    End Function
    ''' <summary>
    ''' Drops the row objects' UserData references before cutting the grid back to its fixed rows.
    ''' </summary>
    Private Sub ClearFG()
        If Not Bugoff() Then
            For i = 0 To fg.Rows.Count - 1
                fg.Rows(i).UserData = Nothing
            Next
            fg.Rows.Count = fg.Rows.Fixed
        End If
    End Sub
    ''' <summary>
    ''' Adds one grid row per agency party under each check account, in the manager's key order, and
    ''' stores the party in the row's UserData. The disbursement grid is emptied too.
    ''' </summary>
    Private Sub LoadGrid()
        If Not Bugoff() Then
            ClearFG()
            fgDisburse.Rows.Count = fgDisburse.Rows.Fixed
            If CheckManager IsNot Nothing Then
                Dim r As C1.Win.C1FlexGrid.Row = Nothing
                Dim chkAcct As AgencyCheckCheckAccount = Nothing
                For Each caID As Integer In CheckManager.CheckAccounts.Keys

                    chkAcct = CheckManager.CheckAccounts.Item(caID)
                    Dim chkparty As AgencyCheckParty = Nothing
                    For Each agencyid As Integer In chkAcct.AgencyCheckParties.Keys
                        chkparty = chkAcct.AgencyCheckParties.Item(agencyid)
                        r = fg.Rows.Add
                        r.UserData = chkparty
                        RefreshRow(r.Index)
                    Next
                Next

            End If
            fg.Invalidate()
            fg.Update()
            ' The current row is reset to -1 first, so selecting the first data row counts as a
            ' change. fg_AfterRowColChange then loads that party's disbursements.
            fg.Row = -1
            If fg.Rows.Count > fg.Rows.Fixed Then
                fg.Row = fg.Rows.Fixed
            End If
        End If
    End Sub
    ''' <summary>
    ''' Column 2 shows the agency, column 3 its address and column 4 the total. These match
    ''' ecol.Agency, ecol.Address and ecol.Amount.
    ''' </summary>
    Private Sub RefreshRow(ByVal index As Integer)
        If IndexOutOfRange(index) Then Exit Sub
        Dim gridRow As Row = fg.Rows.Item(index)
        Dim checkparty As AgencyCheckParty = TryCast(gridRow.UserData, AgencyCheckParty)
        If checkparty Is Nothing Then Exit Sub
        gridRow.Item(2) = checkparty.AgencyName
        Dim addresstoUse As cPartyAddress = Nothing
        ' An OverrideAddressID of 0 means no override, so the agency's current address is shown.
        ' Otherwise the chosen address is taken from the agency's own address list.
        If checkparty.OverrideAddressID = 0 Then
            addresstoUse = checkparty.Agency.CurrentAddress
        Else
            addresstoUse = checkparty.Agency.PartyAddresses.Item(checkparty.OverrideAddressID)
        End If
        gridRow.Item(3) = If(addresstoUse IsNot Nothing, addresstoUse.DisplayAddress, String.Empty)
        gridRow.Item(4) = checkparty.TotalAmount
    End Sub

    ''' <summary>
    ''' After filtering, the current row moves to the first visible data row. If no data row stays
    ''' visible, no row is current.
    ''' </summary>
    Private Sub fg_AfterFilter(ByVal sender As Object, ByVal e As System.EventArgs) Handles fg.AfterFilter
        If Bugoff() Then Exit Sub
        If Not Me.DesignMode Then
            fg.Row = -1
            Dim visrowcount As Integer = 0
            Dim firstvisiblerow As Integer = -1
            For i As Integer = 0 To fg.Rows.Count - 1
                If fg.Rows(i).Visible Then
                    visrowcount += 1
                    If i >= fg.Rows.Fixed And firstvisiblerow < 0 Then
                        firstvisiblerow = i
                    End If
                End If
            Next
            If firstvisiblerow > 0 Then
                fg.Row = firstvisiblerow
            End If

        End If
    End Sub
    Private Property Filter As String
        Get
            Return _Filter
        End Get
        Set(value As String)
            _Filter = value
        End Set
    End Property
    ''' <summary>
    ''' The Address column is never edited in place. The edit is cancelled and an address dialog for
    ''' the agency opens instead.
    ''' </summary>
    Private Sub fg_BeforeEdit(sender As Object, e As RowColEventArgs) Handles fg.BeforeEdit
        If IndexOutOfRange(e.Row) Then Exit Sub
        If e.Col = ecol.Address Then
            e.Cancel = True
            Dim acp As AgencyCheckParty = TryCast(fg.Rows(fg.Row).UserData, AgencyCheckParty)
            If acp IsNot Nothing AndAlso acp.Agency IsNot Nothing Then
                Using f As New frmSelectAddress(acp.Agency)
                    f.StartPosition = FormStartPosition.CenterScreen
                    If f.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                        Dim AddressID As Integer = f.SelectedAddress
                        ' Only a positive ID that belongs to this agency's addresses is stored as
                        ' the override. Cancelling or any other result leaves the row unchanged.
                        If AddressID > 0 AndAlso
                            acp.Agency.PartyAddresses.Contains(AddressID) Then
                            acp.OverrideAddressID = f.SelectedAddress()
                            RefreshRow(fg.Row)
                        End If
                    End If
                End Using
            End If

        End If

    End Sub

    ''' <summary>
    ''' Keeps CurrentParty and the disbursement grid in step with the selected row. Fixed rows and
    ''' rows without a party are ignored.
    ''' </summary>
    Private Sub fg_AfterRowColChange(sender As Object, e As RangeEventArgs) Handles fg.AfterRowColChange
        If IndexOutOfRange(e.NewRange.r1) Then Exit Sub
        Dim r As C1.Win.C1FlexGrid.Row = fg.Rows(fg.Row)
        If r Is Nothing Then Exit Sub
        Dim acp As AgencyCheckParty = TryCast(r.UserData, AgencyCheckParty)
        If acp Is Nothing Then Exit Sub
        CurrentParty = acp.Agency
        LoadFGDisb(acp)
    End Sub
    ''' <summary>
    ''' Lists one row per master GL amount of the party. The check account name and payee are
    ''' repeated on each row.
    ''' </summary>
    Private Sub LoadFGDisb(ByVal cp As AgencyCheckParty)
        If fgDisburse Is Nothing OrElse fgDisburse.IsDisposed OrElse fgDisburse.Disposing Then Exit Sub
        fgDisburse.Rows.Count = fgDisburse.Rows.Fixed
        If cp Is Nothing Then Exit Sub
        For Each cm As AgencyCheckMasterGL In cp.MasterGLAmounts
            Dim r As Row = Me.fgDisburse.Rows.Add
            r.Item(ecolDisb.GL) = cm.GLNumber
            r.Item(ecolDisb.Description) = cm.GLDescription
            r.Item(ecolDisb.CheckAccount) = CourtGlobal.Globals.CheckAccounts.Item(cp.CheckAccountID).AccountName
            r.Item(ecolDisb.Payee) = cp.Agency.ProperName
            r.Item(ecolDisb.Amount) = cm.Amount
        Next
    End Sub
    ''' <summary>
    ''' Ticks every data row, hidden ones included. CreateChecks still skips rows the filter has
    ''' hidden.
    ''' </summary>
    Private Sub SelectAllRowsInGrid()
        If Not Bugoff() Then
            For i As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
                fg.Rows(i).Item(1) = True
            Next
        End If
    End Sub
    ''' <summary>
    ''' Disposes the manager and every cached party, walking the list from the end.
    ''' </summary>
    Private Overloads Sub ucCreateChecks_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ClearCheckInfos()
        CurrentParty = Nothing
        If Parties IsNot Nothing Then
            For i = Parties.Count - 1 To 0 Step -1
                Parties.ElementAt(i).Dispose()
            Next
            Parties.Clear()
            Parties = Nothing
        End If
    End Sub
    Private Sub cboCheckAccountFilter_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboCheckAccountFilter.SelectedValueChanged
        SetupDisplay()
    End Sub
    ''' <summary>
    ''' The filter is populated before the dates. Its change event then runs while the dates are
    ''' still empty, and the data loads once both dates are set.
    ''' </summary>
    Private Sub ucCreateChecks_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PopulateCheckAccountFilter()
        SetDefaultDates()
    End Sub
    ''' <summary>
    ''' Column indices of the disbursement grid. Fixed (0) is the grid's fixed column.
    ''' </summary>
    Private Enum ecolDisb
        Fixed
        GL
        Description
        CheckAccount
        Payee
        Amount
    End Enum
    ''' <summary>
    ''' Column indices of the main grid. The code also uses the literals 1 to 4 for these same
    ''' columns.
    ''' </summary>
    Private Enum ecol
        Fixed
        [Select]
        Agency
        Address
        Amount
    End Enum
    Private Sub utmMain_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick
        ' Report tools have keys split on "_", and the third part is the index of the query to
        ' print. The other tools are matched on key.
        Select Case e.Tool.SharedProps.Category.ToLower
            Case "report"
                Dim c() As String = e.Tool.Key.Split("_"c)
                Printing.ClearPrintVariables()
                ' PreserveUserEnteredValues is set only while printing and is reset in the Finally
                ' block even if printing fails.
                CourtGlobal.Globals.PreserveUserEnteredValues = True
                Try
                    Using Q As cQuery = CourtGlobal.Globals.Queries(CIntFromObj(c(2)))
                        Dim paramList As New List(Of FENRIZABaseClassItem)
                        If CurrentParty IsNot Nothing Then
                            paramList.Add(CurrentParty.ToBaseItem())
                        End If
                        Printing.Print(Q, paramList.ToArray(), Nothing)
                    End Using
                Finally
                    CourtGlobal.Globals.PreserveUserEnteredValues = False
                End Try


            Case Else
                Select Case e.Tool.Key.ToLower
                    Case "selectall"
                        SelectAllRowsInGrid()
                    Case "createchecks"
                        CreateChecks()
                End Select
        End Select
    End Sub
    Private _Filter As String = String.Empty
    ''' <summary>
    ''' Each date change copies the value and rebuilds the whole display.
    ''' </summary>
    Private Sub cdbEndDate_ValueChanged(sender As Object, e As EventArgs) Handles cdbEndDate.ValueChanged
        EndDate = cdbEndDate.Value
        SetupDisplay()

    End Sub


    Private Sub cdbStartDate_ValueChanged(sender As Object, e As EventArgs) Handles cdbStartDate.ValueChanged
        StartDate = cdbStartDate.Value
        SetupDisplay()
    End Sub
End Class
