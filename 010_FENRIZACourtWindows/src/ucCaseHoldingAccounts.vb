' Shows a case's holding accounts in a flex grid, one row per account, and lets the user type a
' check amount on each row to draw on. Setting CaseObject refreshes the case's holding accounts
' and reloads the grid through the CaseHoldingAccounts setter, SetupDisplay and Loadfg. Loadfg
' puts each account object in its row's UserData, which is where RefreshRow, the edit and
' selection handlers, PrintReport and CreateCheck read it back from. Changes on the case or on a
' saved check either refresh one row or rebuild the whole grid. The toolbar prints a report for
' the selected row, or creates a pending check from the typed amounts after the user picks a payee
' and a checking account.
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports FENRIZALib
Imports C1.Win.C1FlexGrid
Imports FENRIZA.DradaNo
Imports FENRIZA.Court.CourtControls
Imports System.Text
Imports Infragistics.Win.UltraWinToolbars

Public Class ucCaseHoldingAccounts
    Inherits FENRIZABaseCollectionUC


#Region "Public Constructors"

    ''' <summary>
    ''' InitializeComponent must run before PopulateFormsToolbar and before CaseObject is set,
    ''' because both use controls it creates. If fg were still Nothing, Bugoff would make Loadfg
    ''' return without loading any rows.
    ''' </summary>
    Public Sub New(ByVal pcase As cCase)
        MyBase.New(pcase.CaseHoldingAccounts.ToBaseCollection)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        PopulateFormsToolbar()
        Me.CaseObject = pcase
        AddHandler frmChecks.CheckModified, AddressOf HandleCheckModified
    End Sub

#End Region

#Region "Public Properties"

    ''' <summary>
    ''' The getter gives Nothing when the base ClassObject is not a cCaseHoldingAccounts. The setter
    ''' reloads the grid every time it is assigned, including when it is set to Nothing.
    ''' </summary>
    Public Property CaseHoldingAccounts() As cCaseHoldingAccounts
        Get
            Return TryCast(MyBase.ClassObject, cCaseHoldingAccounts)
        End Get
        Set(ByVal pCaseHoldingAccounts As cCaseHoldingAccounts)
            MyBase.ClassObject = pCaseHoldingAccounts
            SetupDisplay()
        End Set
    End Property

#End Region

#Region "Private Properties"
    ''' <summary>
    ''' WithEvents ties _case_ChildChanged to whichever case is assigned here, so replacing the case
    ''' also moves the event subscription.
    ''' </summary>
    Private WithEvents _case As cCase = Nothing
    Public Property CaseObject As cCase
        Get
            Return _case
        End Get
        Set(value As cCase)
            _case = value
            ' The collection is refreshed before it is assigned, so the grid is built from current
            ' data. A Nothing case makes Loadfg clear the grid and add no rows.
            If _case IsNot Nothing Then
                _case.CaseHoldingAccounts.Refresh()
                CaseHoldingAccounts = _case.CaseHoldingAccounts
            Else
                CaseHoldingAccounts = Nothing
            End If
        End Set
    End Property
    ''' <summary>
    ''' Kept up to date by fg_AfterRowColChange. PrintReport refuses to run while it is Nothing.
    ''' </summary>
    Private Property SelectedCHA As cCaseHoldingAccount = Nothing

#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' The values are used directly as column indexes in lRow(...), so Fixed is 0 and MGLCode is 5.
    ''' Reordering the members changes which grid column each value is written to.
    ''' </summary>
    Private Enum ecol
        Fixed
        TotalAmount
        AmountInPendingChecks
        Available
        CheckAmount
        MGLCode
    End Enum

    Private Sub _case_ChildChanged(sender As Object, e As BaseItemChangedEventArgs) Handles _case.ChildChanged
        If Bugoff() Then Return
        If TypeOf (e.Item) Is cCaseHoldingAccount Then
            Select Case e.PropertyName
                ' Finds the row whose attached account has the changed item's ID and refreshes
                ' only that row. If no row matches, nothing is redrawn.
                Case "TotalAmount", "AmountInPendingChecks"
                    Dim dRow As Integer = -1
                    Dim lCHA As cCaseHoldingAccount = Nothing
                    If fg.Rows.Count > 0 Then
                        For lngCtr As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
                            lCHA = TryCast(fg.Rows(lngCtr).UserData, cCaseHoldingAccount)
                            If lCHA IsNot Nothing Then
                                If lCHA.ID = e.Item.ID Then
                                    dRow = lngCtr
                                    Exit For
                                End If
                            End If
                        Next
                    End If
                    If dRow >= fg.Rows.Fixed Then
                        RefreshRow(dRow)
                        Return
                    End If
                ' A check number change rebuilds the whole collection and grid. This also clears
                ' every typed check amount and resets AmountToUse.
                Case "CheckNumber"
                    If CaseObject IsNot Nothing Then
                        CaseObject.CaseHoldingAccounts.Dispose()
                        CaseObject.CaseHoldingAccounts.Refresh()
                        SetupDisplay()
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Reloads only when at least one detail of the modified check belongs to this case. It returns
    ''' after the first match so that one check causes at most one reload.
    ''' </summary>
    Private Sub HandleCheckModified(pCheck As cCheck)
        If CaseObject IsNot Nothing AndAlso pCheck IsNot Nothing Then
            For Each det In pCheck.CheckDetails
                If det.CaseID = CaseObject.CaseID Then
                    CaseObject.CaseHoldingAccounts.Refresh()
                    SetupDisplay()
                    Return
                End If
            Next
        End If
    End Sub

#End Region

#Region "Private Methods"

    Private Sub SetupDisplay()
        Loadfg()
    End Sub

    ''' <summary>
    ''' Fills the Print popup with the forms for "CaseHoldingAccounts" and hides the popup when none
    ''' were added. utmMain_ToolClick expects each report tool key to carry a query ID as its third
    ''' underscore-separated part.
    ''' </summary>
    Private Sub PopulateFormsToolbar()

        Dim pt As PopupMenuTool
        pt = CType(Me.utmMain.Tools("Print"), PopupMenuTool)
        CourtGlobal.PopulateFormsOnToolbar(Me.utmMain, "CaseHoldingAccounts", pt, 0)
        pt.SharedProps.Visible = pt.Tools.Count > 0

    End Sub

    ''' <summary>
    ''' Every grid method checks this first, so a handler that runs while fg is missing or being
    ''' disposed does nothing.
    ''' </summary>
    Private Function Bugoff() As Boolean
        Return (fg Is Nothing OrElse fg.IsDisposed OrElse fg.Disposing)
    End Function

    ''' <summary>
    ''' A row is valid only when Fixed &lt;= index &lt; Count. For example, with Fixed = 1 and Count
    ''' = 4, only rows 1 to 3 are valid and rows 0 and 4 are not.
    ''' </summary>
    Private Function IndexOutOfRange(ByVal index As Integer) As Boolean

        Return Bugoff() OrElse index < fg.Rows.Fixed OrElse Not index < fg.Rows.Count

    End Function

    ''' <summary>
    ''' Detaches the account objects from every row, fixed rows included, and then cuts the grid
    ''' back to its fixed rows.
    ''' </summary>
    Private Sub Clearfg()

        If Not Bugoff() Then
            With fg
                For lIndex As Integer = 0 To .Rows.Count - 1
                    .Rows(lIndex).UserData = Nothing
                Next
                .Rows.Count = .Rows.Fixed
            End With
        End If

    End Sub

    Private Sub Loadfg()

        If Bugoff() Then Return
        Dim drow As C1.Win.C1FlexGrid.Row
        Dim lCHA As cCaseHoldingAccount
        Clearfg()
        If Not CaseHoldingAccounts Is Nothing AndAlso CaseHoldingAccounts.Count <> 0 Then
            drow = Nothing
            For Each lCHA In CaseHoldingAccounts
                ' Resets AmountToUse to 0 on each load, and RefreshRow likewise sets the check
                ' amount column to 0.
                lCHA.AmountToUse = 0
                Dim lmglid = lCHA.MasterGLID
                ' Picks the case fees that have at least one disbursement on this account's master
                ' GL. The next line flattens those fees into just the matching disbursements.
                ' CreateCheck takes the fee from the first of these disbursements and will not
                ' draw on an account whose list is empty.
                Dim lspecificFees = CaseObject.CaseFees.Where(Function(x) x.CaseFeeDisbursements.
                                     Where(Function(y) y.MasterGLID = lmglid).ToList().Count > 0).ToList
                lCHA.DisbursementsToDrawFrom = lspecificFees.SelectMany(Function(x) x.CaseFeeDisbursements.Where(Function(y) y.MasterGLID = lmglid)).ToList
                lCHA.CaseNumber = CaseObject.CaseNumber
                lspecificFees.Clear()
                lspecificFees = Nothing
                drow = fg.Rows.Add
                drow.UserData = lCHA
                RefreshRow(drow.Index)
            Next
            ' Setting Row to -1 before the first data row means the selection moves there even if
            ' that index was already current. fg_AfterRowColChange then sets SelectedCHA from that
            ' row.
            fg.Row = -1
            If fg.Rows.Count > fg.Rows.Fixed Then fg.Row = fg.Rows.Fixed
        End If

    End Sub

    ''' <summary>
    ''' Copies the account's amounts and GL code into the row and always writes 0 as the check
    ''' amount. Any refresh of a row therefore throws away the amount the user typed on it.
    ''' </summary>
    Private Sub RefreshRow(ByVal index As Integer)

        If Bugoff() OrElse IndexOutOfRange(index) Then Return
        Dim lRow As C1.Win.C1FlexGrid.Row = fg.Rows(index)
        If lRow Is Nothing Then Return
        Dim lCHA As cCaseHoldingAccount = TryCast(lRow.UserData, cCaseHoldingAccount)
        If lCHA IsNot Nothing Then
            With lCHA
                lRow(ecol.TotalAmount) = .TotalAmount
                lRow(ecol.AmountInPendingChecks) = .AmountInPendingChecks
                lRow(ecol.Available) = .AmountAvailable
                lRow(ecol.MGLCode) = Globals.MasterGLs(.MasterGLID).GLCode
                lRow(ecol.CheckAmount) = 0
            End With
        End If

    End Sub

    ''' <summary>
    ''' Keeps a typed check amount between 0 and the account's available amount. For example, with
    ''' 150 available, typing 200 becomes 150, typing -5 becomes 0, and typing 80 stays 80.
    ''' </summary>
    Private Sub fg_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.AfterEdit

        If IndexOutOfRange(e.Row) OrElse Not e.Col = ecol.CheckAmount Then Return
        Dim lRow As C1.Win.C1FlexGrid.Row
        Dim lcha As cCaseHoldingAccount
        Dim lamount As Decimal
        lRow = fg.Rows(e.Row)
        If lRow Is Nothing Then Return
        lcha = TryCast(lRow.UserData, cCaseHoldingAccount)
        If lcha Is Nothing Then Return

        lamount = CDecFromObj(lRow(ecol.CheckAmount))

        If lamount > lcha.AmountAvailable Then
            lRow(ecol.CheckAmount) = lcha.AmountAvailable
        ElseIf lamount < 0 Then
            lRow(ecol.CheckAmount) = 0
        End If

    End Sub

    ''' <summary>
    ''' Leaves SelectedCHA as Nothing whenever the current row is a fixed row or outside the grid.
    ''' </summary>
    Private Sub fg_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fg.AfterRowColChange
        If Bugoff() Then Return
        If IndexOutOfRange(fg.Row) Then
            SelectedCHA = Nothing
        Else
            Dim lRow As C1.Win.C1FlexGrid.Row = fg.Rows(fg.Row)
            SelectedCHA = TryCast(lRow.UserData, cCaseHoldingAccount)
        End If
    End Sub

    Private Sub utmMain_ToolClick(sender As Object, e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick
        Select Case e.Tool.SharedProps.Category.ToLower
            ' For a key such as "a_b_42", parts(2) is "42", which becomes query ID 42. If the key
            ' has fewer than three parts, the index throws.
            Case "report"
                Dim parts As String() = e.Tool.Key.Split("_")
                Printing.ClearPrintVariables()
                CourtGlobal.Globals.PreserveUserEnteredValues = True
                Try
                    PrintReport(CInt(parts(2)))
                Finally
                    CourtGlobal.Globals.PreserveUserEnteredValues = False
                End Try
                ' Returns here so that a report tool never reaches the key-based Select below.
                Return
        End Select
        Select Case e.Tool.Key.ToLower
            Case "createcheck"
                CreateCheck()
        End Select
    End Sub

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Passes the selected account, the case and the current user's party to Printing.Print, in
    ''' that order.
    ''' </summary>
    Public Sub PrintReport(ByVal piQueryID As Integer)
        If SelectedCHA Is Nothing Then
            MessageBox.Show("Please select a row!")
            Return
        End If
        Dim lquery As cQuery = Globals.Queries(piQueryID)
        Dim selectedItems As New List(Of FENRIZABaseClassItem)
        selectedItems.Add(SelectedCHA.ToBaseItem)
        selectedItems.Add(CaseObject.ToBaseItem)
        Dim lParty As New cParty(Database, Globals)
        lParty.Load(CourtGlobal.CurrentUser.PartyID)
        selectedItems.Add(lParty)
        Printing.Print(lquery, selectedItems.ToArray, CaseObject)
        selectedItems.Clear()
        selectedItems = Nothing
    End Sub

    Public Sub CreateCheck()

        If CaseObject IsNot Nothing Then
            Dim total As Decimal
            total = 0.0
            ' Adds up the typed amount of every data row. This total is used only in the
            ' confirmation message.
            For rowCtr As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
                total += CDecFromObj(fg.Rows(rowCtr)(ecol.CheckAmount))
            Next
            Dim pname As String = String.Empty
            Dim paddress1 As String = String.Empty
            Dim paddress2 As String = String.Empty
            Dim pCity As String = String.Empty
            Dim pState As String = String.Empty
            Dim pzip As String = String.Empty
            Dim hablist As List(Of cCheckAccount)

            ' Cancelling the payee dialog ends the method before any lookup, check or transaction
            ' is created.
            Using lfrmCheckParty As New frmSelectCheckParty(CaseObject)
                If lfrmCheckParty.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    pname = lfrmCheckParty.CheckName
                    paddress1 = lfrmCheckParty.Address1
                    paddress2 = lfrmCheckParty.Address2
                    pCity = lfrmCheckParty.City
                    pState = lfrmCheckParty.State
                    pzip = lfrmCheckParty.Zip
                Else
                    Return
                End If
            End Using
            Dim selectedHA As cCheckAccount = Nothing
            ' Offers only the check accounts that have a blank RightName or that the current user
            ' has the right to access, sorted by account name.
            hablist = Globals.CheckAccounts.Where(Function(x) x.RightName.Trim.Length = 0 OrElse CourtGlobal.CurrentUser.Rights.CanAccess(x.RightName)).OrderBy(Function(y) y.AccountName).ToList
            Dim holdingAccountLookups As New cLookups(Globals.Database, Globals)
            Dim hal As cLookup = Nothing
            ' Each account is wrapped in a read-only, active lookup whose LookupID is the
            ' account's ID, so the user's choice can be matched back to its account.
            For Each cha In hablist
                hal = New cLookup(Globals.Database, Globals)
                hal.BaseObjectReadOnly = True
                hal.Active = True
                hal.ICPEnabled = True
                hal.Description = cha.AccountName
                hal.LookupID = cha.ID
                hal.Code = cha.AccountNumber
                holdingAccountLookups.Add(hal)
            Next
            Dim haSelectedList As List(Of cLookup) = Nothing
            Using frm As New FENRIZA.Court.CourtControls.frmPopLookups("Select a Checking Account", holdingAccountLookups, False, True)
                If frm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    haSelectedList = frm.SelectedItems
                End If
            End Using
            ' Only the first selected lookup is used. If nothing is selected, selectedHA stays
            ' Nothing and the method ends without creating a check.
            If haSelectedList IsNot Nothing AndAlso haSelectedList.Count > 0 Then selectedHA = hablist.Where(Function(x) x.CheckAccountID = haSelectedList(0).LookupID).FirstOrDefault
            If haSelectedList IsNot Nothing Then haSelectedList.Clear()
            hablist.Clear()
            holdingAccountLookups.Dispose()
            If selectedHA IsNot Nothing Then
                Dim msgStr As New StringBuilder
                msgStr.AppendLine("Create a check made out to ")
                msgStr.AppendLine()
                msgStr.AppendLine(pname.ToUpper)
                msgStr.AppendLine()
                msgStr.AppendLine("From check account ")
                msgStr.AppendLine()
                msgStr.AppendLine(selectedHA.AccountName.ToUpper)
                msgStr.AppendLine()
                msgStr.AppendLine("For the amount of ")
                msgStr.AppendLine()
                msgStr.AppendLine(total.ToString("C") & " ?")
                ' Nothing is written until the user confirms the payee, the account and the total
                ' in this message.
                If MessageBox.Show(msgStr.ToString, "Confirm Create Check", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.OK Then
                    Dim lcheck As New cCheck(Database, Globals)
                    lcheck.CheckName = pname
                    lcheck.Address1 = paddress1
                    lcheck.Address2 = paddress2
                    lcheck.City = pCity
                    lcheck.State = pState
                    lcheck.Zip = pzip
                    lcheck.CheckAccountID = selectedHA.CheckAccountID
                    Dim lCHA As cCaseHoldingAccount = Nothing
                    Dim ldet As cCheckDetail = Nothing
                    Dim checkamount As Decimal = 0
                    ' Each row with a positive amount becomes one detail on the same check. Rows
                    ' with zero or negative amounts are skipped.
                    For rowCtr As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
                        checkamount = CDecFromObj(fg.Rows(rowCtr)(ecol.CheckAmount))
                        If checkamount > 0 Then
                            lCHA = TryCast(fg.Rows(rowCtr).UserData, cCaseHoldingAccount)
                            If lCHA IsNot Nothing AndAlso lCHA.DisbursementsToDrawFrom.Count > 0 Then
                                ' The fee is looked up from the parent case fee of the account's
                                ' first matching disbursement.
                                Dim lfee As cFee = Globals.Fees(lCHA.DisbursementsToDrawFrom(0).ParentCaseFeeDisbursements.ParentCaseFee.FeeID)
                                Dim lDesc As String = String.Format("Payment from holding account {0} on case # {1}", Globals.MasterGLs(lCHA.MasterGLID).GLCode, CaseObject.CaseNumber)
                                ldet = lcheck.CheckDetails.CreateNew
                                ldet.CaseID = CaseObject.CaseID
                                ldet.BondID = 0
                                ldet.RestitutionDetailID = 0
                                ldet.PONumber = String.Empty
                                ldet.InvoiceAmount = checkamount
                                ldet.NetAmount = checkamount
                                ldet.Description = lDesc
                                ' -1 marks the detail as having no transaction yet. It is replaced
                                ' once CreateCheckTransaction returns.
                                ldet.TransactionID = -1
                                ldet.RefundReason = ""
                                ldet.OriginatingTransactionID = 0
                                ldet.Valid = True
                                ldet.CaseDocketID = 0
                                ldet.CaseHoldingAccountID = lCHA.ID
                                ' The check is saved before the transaction is created, so the
                                ' transaction is made against a check that is already stored.
                                lcheck.Save()
                                Dim ltrans As cTransaction = lCHA.CreateCheckTransaction(lcheck, ldet, lfee, selectedHA, checkamount)
                                ldet.TransactionID = ltrans.ID
                                ' Adds the drawn amount to the account's pending checks and saves
                                ' the account, which lowers what is still available on that row.
                                lCHA.AmountInPendingChecks += checkamount
                                lCHA.Save()
                            Else
                                MessageBox.Show("Deposit fee has no disbursements.  Unable to create pending check.", "Unable to Create Pending Check", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                        End If
                    Next
                    ' This runs only when at least one detail was added to the check.
                    If ldet IsNot Nothing Then
                        ' The check is saved again here, after SetCheckAmount, so that the
                        ' transaction IDs set on the details inside the loop are stored as well.
                        lcheck.SetCheckAmount()
                        lcheck.Save()
                    End If

                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Any item that is not a cCase clears the case, which leaves the grid empty.
    ''' </summary>
    Public Sub RefreshControl(ByVal pcase As FENRIZABaseClassItem)
        If TypeOf (pcase) Is cCase Then
            CaseObject = CType(pcase, cCase)
        Else
            CaseObject = Nothing
        End If
    End Sub

#End Region

End Class
