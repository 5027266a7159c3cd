' Lets a user void, unvoid or reissue one check, and optionally change its payee name and address.
' The constructor stores the check, then assigns the transaction, whose setter fills the display,
' and takes a snapshot of the check's remittance fields. The Load handler then fixes the date,
' acting party and reason used for every change. The checkboxes only record choices and toggle
' panels. All saving happens in the OK handler, which saves edited remittance and then runs
' unvoid, reissue and void in that order, keeping transaction GL entries, check details and the
' linked case bond's amounts in step before reporting what was done.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls.CourtControlsGlobals

Public Class frmVoidCheck

    Public Sub New(ByVal pTransaction As cTransaction, ByVal pCheck As cCheck)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' _Check is set through the field before the Transaction property, because that setter
        ' calls SetupDisplay, which reads Check and does nothing while it is Nothing.
        _Check = pCheck

        Me.Transaction = pTransaction
        ' The snapshot is taken before any edit, so the reissue path in btnOK_Click can write the
        ' original payee back onto this check.
        originalPartyID = Check.PartyID
        originalCheckName = Check.CheckName
        originalAddress1 = Check.Address1
        originalAddress2 = Check.Address2
        originalCity = Check.City
        originalState = Check.State
        originalZip = Check.Zip

    End Sub

    Private _Transaction As cTransaction = Nothing
    Public Property Transaction() As cTransaction
        Get
            Return _Transaction
        End Get
        Set(ByVal value As cTransaction)
            _Transaction = value
            ' Assigning a transaction refreshes every label, text box and panel from Check.
            SetupDisplay()
        End Set
    End Property
    Private _Check As cCheck = Nothing
    Public Property Check() As cCheck
        Get
            Return _Check
        End Get
        Set(ByVal value As cCheck)
            _Check = value
        End Set
    End Property
    Private _VoidCheck As Boolean = False
    Public ReadOnly Property VoidCheck() As Boolean
        Get
            Return _VoidCheck
        End Get
    End Property
    Private _ReIssueCheck As Boolean = False
    Public ReadOnly Property ReIssueCheck() As Boolean
        Get
            Return _ReIssueCheck
        End Get
    End Property
    Private _UnVoidCheck As Boolean = False
    Public ReadOnly Property UnVoidCheck() As Boolean
        Get
            Return _UnVoidCheck
        End Get
    End Property
    ''' <summary>
    ''' The panel rules at the end of this method decide which actions the user can pick.
    ''' </summary>
    Private Sub SetupDisplay()
        If Check IsNot Nothing Then
            ugbCheckInfo.Text = Globals.CheckAccounts(Check.CheckAccountID).AccountName

            ' A check number of zero or below leaves the label blank.
            If Check.CheckNumber > 0 Then
                lblCheckNumber.Text = Check.CheckNumber.ToString
            Else
                lblCheckNumber.Text = ""
            End If
            lblStatus.Text = System.Enum.GetName(GetType(eCheckStatus), Check.Status)

            ' For a reissued check, lblInfo shows the replacement check's number string, loaded by
            ' its ID.
            If Check.ReIssueCheckID > 0 Then
                Dim preissuecheck As New cCheck(CourtGlobal.Database, CourtGlobal.Globals)
                preissuecheck.Load(Check.ReIssueCheckID)
                lblInfo.Text = preissuecheck.CheckNumberString
                preissuecheck = Nothing
            Else
                lblInfo.Text = ""
            End If

            With Check
                txtCheckName.Text = .CheckName
                txtAddress1.Text = .Address1
                txtAddress2.Text = .Address2
                txtCity.Text = .City
                txtState.Text = .State
                txtZip.Text = .Zip
            End With

            ' A Date compared with Nothing tests for its default value, so a check with no void
            ' date counts as not voided and offers only void. A voided check offers reissue only
            ' when ReIssueCheckID is exactly 0, and unvoid when it is 0 or below.
            pnlVoid.Visible = Check.VoidDate = Nothing
            pnlReissue.Visible = Check.VoidDate <> Nothing AndAlso Check.ReIssueCheckID = 0
            pnlUnvoid.Visible = Check.VoidDate <> Nothing AndAlso Not Check.ReIssueCheckID > 0

        End If
    End Sub

    ''' <summary>
    ''' These are set in frmVoidCheck_Load and stamped on every void, unvoid and GL reversal in
    ''' btnOK_Click.
    ''' </summary>
    Dim _editTransactionDate As Date = Nothing
    Dim _editTransactionPartyID As Integer = 0
    Dim originalPartyID As Integer = 0
    Dim originalCheckName As String = ""
    Dim originalAddress1 As String = ""
    Dim originalAddress2 As String = ""
    Dim originalCity As String = ""
    Dim originalState As String = ""
    Dim originalZip As String = ""

    ''' <summary>
    ''' Clearing ReadOnly is also the signal btnOK_Click uses to save the remittance fields. All six
    ''' boxes change together, so testing txtCheckName alone is enough.
    ''' </summary>
    Private Sub AllowEdit()
        txtCheckName.ReadOnly = False
        txtAddress1.ReadOnly = False
        txtAddress2.ReadOnly = False
        txtCity.ReadOnly = False
        txtState.ReadOnly = False
        txtZip.ReadOnly = False
    End Sub

    Private Sub chkVoid_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVoid.CheckedChanged
        _VoidCheck = chkVoid.Checked
        ' Reissue is offered only once void is chosen and the check has no replacement yet.
        ' Unticking void also clears any reissue choice.
        If chkVoid.Checked Then
            pnlReissue.Visible = (Check.ReIssueCheckID <= 0)
        Else
            chkReIssue.Checked = False
            pnlReissue.Visible = False
        End If
    End Sub

    Private Sub chkReissue_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkReIssue.CheckedChanged
        _ReIssueCheck = chkReIssue.Checked
    End Sub

    Private Sub chkUnvoid_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkUnVoid.CheckedChanged
        _UnVoidCheck = chkUnVoid.Checked
        ' Unvoid and reissue exclude each other: choosing unvoid clears and hides reissue, and
        ' clearing unvoid shows reissue again when the check has no replacement.
        If chkUnVoid.Checked Then
            chkReIssue.Checked = False
            pnlReissue.Visible = False
        Else
            pnlReissue.Visible = (Check.ReIssueCheckID <= 0)
        End If

    End Sub

    Private _modifyReason As String = ""

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Edited remittance is saved before any void, unvoid or reissue work below.
        If Not txtCheckName.ReadOnly Then
            With Check
                .CheckName = txtCheckName.Text
                .Address1 = txtAddress1.Text
                .Address2 = txtAddress2.Text
                .City = txtCity.Text
                .State = txtState.Text
                .Zip = txtZip.Text
                .Save()
            End With
        End If
        ' On a modal form, setting DialogResult closes it only after this handler returns, so all
        ' the work below still runs.
        Me.DialogResult = DialogResult.OK

        Dim sbActionsPerformed As New System.Text.StringBuilder
        sbActionsPerformed.Length = 0

        ' The bond comes from the first check detail only, so the check needs at least one detail.
        ' A bond ID of zero or less leaves cb as Nothing and skips every bond adjustment.
        Dim findBondID As Integer = Check.CheckDetails.Items(0).BondID
        Dim cd As cCheckDetail = Nothing
        Dim cb As cCaseBond = Nothing
        If findBondID > 0 Then
            Dim findCaseID As Integer = cCaseBond.CaseIDFromCaseBondID(findBondID)
            ' For an open case, the bond is taken from that case's in-memory CaseBonds collection;
            ' otherwise it is loaded by ID.
            If Globals.OpenCases.Contains(findCaseID) Then
                cb = DirectCast(Globals.OpenCases(findCaseID).CaseObject, cCase).CaseBonds.Item(findBondID)
            Else
                cb = New cCaseBond(Database, Globals)
                cb.Load(findBondID)
            End If
        End If

        If UnVoidCheck Then
            ' Unvoid work runs only on a check that has a void date, but the message below is
            ' added whenever unvoid was chosen.
            If Check.VoidDate <> Nothing Then

                ' Only a transaction with a cashier date has its detail entries reversed with the
                ' edit date and party and its payments' void marks cleared.
                If Not _Transaction.CashierDate = Nothing Then
                    For x As Integer = 0 To _Transaction.TransactionDetails.Count() - 1
                        _Transaction.TransactionDetails.Items(x).ReverseEntries(_editTransactionDate, _editTransactionPartyID, _Transaction.TransactionDetails.MaxGLDetailDate, Nothing)
                    Next
                    For x As Integer = 0 To _Transaction.TransactionPayments.Count - 1
                        _Transaction.TransactionPayments.Items(x).VoidDate = Nothing
                        _Transaction.TransactionPayments.Items(x).VoidByUserID = Nothing
                    Next
                    _Transaction.SaveTransaction(True, Nothing, Nothing)
                    If cb IsNot Nothing Then
                        ' Unvoiding moves the first detail's TotalFee from available to released,
                        ' the reverse of the void path. With a fee of 100, 500 available and 0
                        ' released, the bond ends at 400 available and 100 released.
                        If _Transaction.TransactionDetails.Items(0).GLDetails.Count > 0 Then
                            With cb
                                .BondAmountAvailable -= _Transaction.TransactionDetails.Items(0).TotalFee
                                .BondAmountReleased += _Transaction.TransactionDetails.Items(0).TotalFee
                            End With
                            cb.Save()
                        End If

                    End If

                End If
                _Transaction.VoidDate = Nothing
                _Transaction.VoidByUserID = Nothing
                _Transaction.Save()


                ' Every detail is made valid again, undoing InvalidateDetail from the void path,
                ' before SetCheckAmount runs and the void date is cleared.
                For x As Integer = Me.Check.CheckDetails.Count - 1 To 0 Step -1
                    cd = Me.Check.CheckDetails.Items(x)
                    cd.Valid = True
                    cd = Nothing
                Next
                Check.CheckDetails.Save()
                Check.SetCheckAmount()
                Check.VoidDate = Nothing
                Check.VoidByUserID = Nothing
                If Check.CheckNumber <= 0 Then Check.CheckNumber = Nothing
                Check.Save()
            End If
            If Check.CheckNumber > 0 Then
                sbActionsPerformed.AppendLine(String.Format("Check # {0} has been unvoided.", Check.CheckNumber))
            Else
                sbActionsPerformed.AppendLine(String.Format("CheckID {0} has been uncancelled.", Check.CheckID))
            End If

        End If


        ' Reissue runs before the void block, so when void and reissue are chosen together the
        ' replacement is created while this check has no void date yet.
        If ReIssueCheck Then
            Check.Refresh()
            ' ReIssueCheckID is tested after Refresh, and a check that already has a replacement
            ' is not reissued again; the message names the existing one instead.
            If Check.ReIssueCheckID <= 0 Then
                Dim newCheck As cCheck = Check.Reissue()
                Check.ReIssueCheckID = newCheck.CheckID

                'store the party and remittance info that changed
                Check.PartyID = originalPartyID
                ' The constructor's snapshot is written back, so remittance edits saved at the top
                ' of this handler do not stay on this check once the replacement exists.
                Check.CheckName = originalCheckName
                Check.Address1 = originalAddress1
                Check.Address2 = originalAddress2
                Check.City = originalCity
                Check.State = originalState
                Check.Zip = originalZip
                Check.Save()

                sbActionsPerformed.AppendLine(String.Format("Reissued CheckID = {0}", newCheck.CheckID))
            Else
                sbActionsPerformed.AppendLine("Did not Reissue this check.")
                sbActionsPerformed.AppendLine(String.Format("This check was already reissued with Reissue CheckID = {0}.", Check.ReIssueCheckID))
            End If
        End If

        If VoidCheck Then
            If Check.VoidDate = Nothing Then
                Dim tran As cTransaction = Nothing
                ' Each detail linked to a transaction has that transaction loaded, stamped void,
                ' reversed if it has a cashier date, then saved and disposed.
                For x As Integer = Check.CheckDetails.Count - 1 To 0 Step -1
                    cd = Check.CheckDetails.Items(x)
                    If cd.TransactionID > 0 Then
                        tran = New cTransaction(Globals.Database, Globals)
                        tran.Load(cd.TransactionID)
                        tran.VoidDate = _editTransactionDate
                        tran.VoidByUserID = _editTransactionPartyID
                        If Not tran.CashierDate = Nothing Then
                            For Each tranDetail As cTransactionDetail In tran.TransactionDetails
                                tranDetail.ReverseEntries(_editTransactionDate, _editTransactionPartyID, tran.TransactionDetails.MaxGLDetailDate, Nothing)
                            Next
                            tran.SaveTransaction(True, Nothing, Nothing)
                            ' Voiding moves the first detail's TotalFee from released back to
                            ' available on the single bond found above, once for each linked
                            ' transaction.
                            If cb IsNot Nothing Then
                                If tran.TransactionDetails.Items(0).GLDetails.Count > 0 Then
                                    With cb
                                        .BondAmountAvailable += tran.TransactionDetails.Items(0).TotalFee   'Increase Availble Bond Amount and decrease release amount.
                                        .BondAmountReleased -= tran.TransactionDetails.Items(0).TotalFee
                                    End With
                                    cb.Save()
                                End If



                            End If
                        End If
                        tran.Save()
                        tran.Dispose()
                        tran = Nothing
                    End If
                Next

                ' Details are invalidated only after their transactions are voided, and then the
                ' check itself is stamped and saved.
                For x As Integer = Check.CheckDetails.Count - 1 To 0 Step -1
                    cd = Check.CheckDetails.Items(x)
                    Check.InvalidateDetail(cd.CheckDetailID, True)
                    cd = Nothing
                Next
                Check.VoidDate = _editTransactionDate
                Check.VoidByUserID = _editTransactionPartyID
                Check.Save()
                If Check.CheckNumber > 0 Then
                    sbActionsPerformed.AppendLine(String.Format("Check # {0} has been voided.", Check.CheckNumber))
                Else
                    sbActionsPerformed.AppendLine(String.Format("CheckID {0} has been cancelled.", Check.CheckID))
                End If
                Check.NotifyBonds()
            End If

        End If

        ' With no checkbox ticked, nothing is appended and no message box appears.
        If sbActionsPerformed.Length > 0 Then
            MessageBox.Show(sbActionsPerformed.ToString(), "Actions Performed", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If
        ' These calls run whatever was chosen, storing the reason from Load with a final save.
        Check.NotifyBonds()

        Check.ModifyReason = _modifyReason
        Check.Save()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btnChangeRemittance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeRemittance.Click
        AllowEdit()
    End Sub

    Private Sub btnSearchParty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchParty.Click
        AllowEdit()
        ' A chosen party fills the name from its display name and the address from its first
        ' address, if any. The boxes stay editable, so btnOK_Click saves them, and the check's
        ' PartyID is not changed here.
        Using f As New frmSearchParty()
            If f.ShowDialog = DialogResult.OK Then
                Dim p As cParty = f.Party
                If p IsNot Nothing Then
                    Dim pa As cPartyAddress = p.PartyAddresses.FirstOrDefault
                    txtCheckName.Text = p.DisplayName
                    If pa IsNot Nothing Then
                        txtAddress1.Text = pa.Address1
                        txtAddress2.Text = pa.Address2
                        txtCity.Text = pa.City
                        txtState.Text = pa.State
                        txtZip.Text = pa.Zip
                    End If
                End If
            End If
        End Using
    End Sub

    Private Sub frmVoidCheck_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' With the override setting on, the date, acting party and reason come from the override
        ' dialog, and cancelling it cancels this form.
        If CourtGlobal.Globals.Settings.RequireOverrideForModifyCheck Then
            Using f As New frmOverride(Check.ToBaseItem(), "Modify Check")
                If f.ShowDialog = DialogResult.Cancel Then
                    Me.DialogResult = DialogResult.Cancel
                    Me.Close()
                End If
                _editTransactionDate = f.EnteredDate
                _editTransactionPartyID = f.OverridePartyID
                _modifyReason = f.OverrideReason
            End Using
        Else
            ' Without the override, the database's current time and the logged-in user are used,
            ' and the reason is asked for separately.
            _editTransactionDate = Database.GetCurrentDateTime()
            _editTransactionPartyID = CurrentUser.PartyID
            Using f As New frmComments("Modify Reason", "Reason:")
                f.ShowDialog()
                _modifyReason = f.Comments
            End Using
        End If

    End Sub

    Private Sub txtZip_Leave(sender As Object, e As EventArgs) Handles txtZip.Leave
        AutoAssignZipCode(txtZip, txtCity, txtState)
    End Sub
End Class
