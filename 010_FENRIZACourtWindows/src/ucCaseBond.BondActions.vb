' Drives the case-bond actions from this control: generic actions and their undos, posting,
' forfeiting or estreating, and releasing. Each step first checks what it can, then asks the user
' through dialogs for dates, overrides or confirmations. The bond work itself is handed to
' CaseBond, whose methods return a string or StringBuilder of reasons; a non-empty result is shown
' in a message box instead of being thrown. ReleaseBond is Shared and receives the bond,
' check-reload callback, cursor and payment-error handler as parameters, so it can run against any
' cCaseBond; the instance overload passes this control's own. The receipt-number combo is only
' filled once the control has loaded; before that, only a flag is set.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Text
Imports FENRIZA.Court.Business


Partial Public Class ucCaseBond
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

#Region "Private Variables"

#End Region

#Region "Initialization"

    ''' <summary>
    ''' Resets the status labels to hidden, so they start hidden until other code decides to show
    ''' them, and then sets up the date controls.
    ''' </summary>
    Public Sub InitializeDefaultControlValues()
        Me.lblChecksPending.Visible = False
        Me.lblReceiptAvailable.Visible = False
        Me.lblPendingPayEstreatureTrans.Visible = False
        Me.SetDates()
    End Sub

    ''' <summary>
    ''' Runs the same handling as a BondTypeID change on CaseBond, so anything tied to the bond type
    ''' refreshes as if the user had just edited it.
    ''' </summary>
    Public Sub UpdateBondTypeID()
        HandlePropertyChanged(Me.CaseBond, New PropertyChangedEventArgs("BondTypeID"))
    End Sub

    Public Sub PerformUndoAction(pbondAction As cBondAction)
        ' Stays Nothing unless the user picks a release, and Nothing is what UndoAction receives
        ' for non-release actions or a bond with a single release.
        Dim mSelectedRelease As cCaseBondActionTaken = Nothing

        ' if current action is release and more than 1 release then chose the release instead of picking last release
        If String.Compare(pbondAction.BondAction, "RELEASE", True) = 0 AndAlso Me.CaseBond.ReleaseCount > 1 Then
            ' The action name is compared case-insensitively, so "release" on a bond with
            ' ReleaseCount 2 opens the picker, while a count of 1 goes straight to UndoAction;
            ' cancelling the picker leaves the bond unchanged.
            Using frmR As New frmSelectRelease(Me.CaseBond)
                If frmR.ShowDialog = DialogResult.OK Then
                    mSelectedRelease = frmR.SelectedAction
                Else
                    ' dont undo release
                    Exit Sub
                End If
            End Using
        End If

        ' An empty StringBuilder means the undo went through; any text is the list of reasons it
        ' was refused.
        Dim sb As StringBuilder = Me.CaseBond.UndoAction(pbondAction, mSelectedRelease)
        If sb.Length > 0 Then
            MessageBox.Show(sb.ToString(), $"Cannot Perform {pbondAction.UndoBondActionDescription}", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
    End Sub

    Public Sub PerformAction(pbondAction As cBondAction)
        Dim dt As Date
        Dim sb As StringBuilder
        Me.txtBondNumber.Focus()

        ' Lower-casing lets "POST" and "Post" hit the same case; revoke and surrender are listed
        ' with no body, so they skip the issued-date check and go straight to the shared date and
        ' DoAction steps below.
        Select Case pbondAction.BondAction.ToLower
            Case "revoke", "surrender"
            Case "issue", "post"
                ' can only post or issue with an issued date
                If Me.CaseBond.BondType.RequireIssuedDate Then
                    ' A Date compared to Nothing tests for its default value, so this catches an
                    ' issue date that was never entered, and focus is moved to that field for the
                    ' user.
                    If Me.CaseBond.DateIssued = Nothing Then
                        MessageBox.Show($"Issued Date is required.  Cannot complete the {pbondAction.BondAction} process.", "Cannot Complete Action", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Me.pdbDateIssued.Focus()
                        Exit Sub
                    End If
                End If
        End Select

        ' any action post,issue,...
        dt = CourtGlobal.Database.GetCurrentDateTime
        ' The date starts as the database server's current time; if the date dialog is cancelled
        ' the action still runs with that server time rather than stopping.
        If pbondAction.PromptForActionDate Then
            Using frmD As New frmGetDate(pbondAction.BondAction, dt)
                If frmD.ShowDialog = DialogResult.OK Then
                    dt = frmD.dtpDate.Value
                End If
            End Using
        End If
        ' DoAction returns its refusal reasons as text; nothing is shown when it succeeds.
        sb = Me.CaseBond.DoAction(pbondAction, dt)
        If sb.Length > 0 Then
            MessageBox.Show(sb.ToString(), $"Cannot Perform {pbondAction.BondActionDescription}", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
    End Sub
#End Region

#Region "Methods"

    Private Sub InitializecboReceiptNumber()
        ' Before the control has loaded, the request is only recorded in bInitcboReceiptNumber and
        ' nothing is bound.
        If Not bLoaded Then
            Me.bInitcboReceiptNumber = True
            Exit Sub
        End If
        ' if bond is already posted then they should not change receipt number
        If Me.CaseBond.PostDate <> Nothing Then
            ' dont allow user to change receipt number once bond is posted
            Dim blnHasHoldRecieptNumber As Boolean = (Me.BondType.HoldFee(Me.CaseBond) IsNot Nothing)
            ' Once posted, the receipt number is read-only: the two labels show only when the bond
            ' type has a hold fee for this bond, and the combo and available-amount label are
            ' hidden.
            Me.lblReceiptNumber.Visible = blnHasHoldRecieptNumber
            Me.lblReceiptNumberText.Visible = blnHasHoldRecieptNumber
            Me.cboReceiptNumber.Visible = False
            Me.lblReceiptAvailable.Visible = False


        ElseIf Me.BondType IsNot Nothing Then
            ' only allow this to potentially be a dropdown if the bondtype has a hold fee
            Dim oHoldFee As cFee = Me.BondType.HoldFee(Me.CaseBond)
            If oHoldFee IsNot Nothing Then

                ' An unposted bond whose type has a hold fee gets the editable combo in place of
                ' the read-only label.
                Me.cboReceiptNumber.Visible = True
                Me.lblReceiptNumberText.Visible = True
                Me.lblReceiptNumber.Visible = False

                ' Shows what is left on the hold-fee receipt, formatted with "N", so 1234.5 shows
                ' as "($1,234.50 available)"; the "$" before the brace is a literal character in
                ' the interpolated string.
                Me.lblReceiptAvailable.Text = $"(${Format(cTransaction.AmountRemainingOnGeneralBondRecipt(Me.CaseBond.BondType.HoldFee(Me.CaseBond).FeeID, Me.CaseBond.HoldFeeReceiptNumber), "N")} available)"
                Me.lblReceiptAvailable.Visible = True


                Dim lValue As cTransactions
                Dim oQ As cQuery

                ' Without this stored query the list cannot be built, so the method stops here
                ' with the combo already shown but not rebound.
                oQ = CourtGlobal.Globals.Queries.GetQueryByKey("ReceiptNumberForBonds")
                If oQ Is Nothing Then
                    MessageBox.Show("Query 'ReceiptNumberForBonds' is not present in the query table.  Please contact FENRIZA.", "Missing Query", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Exit Sub
                End If

                ' The query's fields are filled from the hold fee, the evaluated SQL loads the
                ' transactions, and they are sorted by ReceiptNumber for display.
                oQ.LoadQueryFieldsFromItem(oHoldFee.ToBaseItem, "", True)
                lValue = New cTransactions(CourtGlobal.Database, CourtGlobal.Globals)
                lValue.Load(oQ.GetQueryTextWithEvaluatedQueryFields())
                lValue.Sort("ReceiptNumber")

                ' The query object comes from the global query collection, so its field values are
                ' cleared here after use.
                oQ.ClearQueryFieldValues(False)
                oQ = Nothing
                Try
                    ' The flag is true only while the combo is rebound and selected below; Finally
                    ' turns it off again even if binding throws.
                    Me.mbLoadingReceiptCombo = True
                    Dim oPrevSource As cTransactions = TryCast(Me.cboReceiptNumber.DataSource, cTransactions)
                    With Me.cboReceiptNumber
                        .DisplayMember = "ReceiptNumber"
                        .ValueMember = "ReceiptNumber"
                        .DataSource = lValue
                    End With
                    ' The old list is disposed only after the new one is bound, and only when it
                    ' is a different object, so the combo never holds a disposed source.
                    If oPrevSource IsNot Nothing AndAlso oPrevSource IsNot lValue Then oPrevSource.Dispose()
                    ' A stored receipt number above zero is selected; zero or less leaves no
                    ' selection and blanks the available text, though that label stays visible.
                    If Me.CaseBond.HoldFeeReceiptNumber > 0 Then
                        Me.cboReceiptNumber.SelectedValue = CaseBond.HoldFeeReceiptNumber
                    Else
                        Me.cboReceiptNumber.SelectedIndex = -1
                        Me.lblReceiptAvailable.Text = String.Empty
                    End If
                Finally
                    Me.mbLoadingReceiptCombo = False
                End Try
            Else

                ' remove datasource
                If TypeOf Me.cboReceiptNumber.DataSource Is cTransactions Then
                    ' The bound transactions are disposed and unbound before the combo is hidden,
                    ' since no hold fee means there is nothing to pick.
                    CType(Me.cboReceiptNumber.DataSource, cTransactions).Dispose()
                    Me.cboReceiptNumber.DataSource = Nothing
                End If


                Me.cboReceiptNumber.Visible = False
                Me.lblReceiptNumberText.Visible = False
                Me.lblReceiptNumber.Visible = False
                Me.lblReceiptAvailable.Visible = False
            End If
        Else
            ' With no bond type at all, every receipt control is hidden.
            Me.cboReceiptNumber.Visible = False
            Me.lblReceiptNumberText.Visible = False
            Me.lblReceiptNumber.Visible = False
            Me.lblReceiptAvailable.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Returns True only when CaseBond.PostBond gives back an empty message; the receipt-print
    ''' setting and this control's payment type are passed through, and the wait cursor is restored
    ''' in Finally even on error.
    ''' </summary>
    Public Function PostBond(pPostDate As Date) As Boolean
        Dim sErrMsg As String
        Dim bRet As Boolean

        bRet = False
        Try
            Cursor = Cursors.WaitCursor
            sErrMsg = Me.CaseBond.PostBond(pPostDate, True, CourtGlobal.Globals.Settings.PrintBondPostReceipt, Me.ThisPaymentType)
            If sErrMsg.Length > 0 Then
                MessageBox.Show(sErrMsg.ToString, "Unable To Post Bond", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Else
                bRet = True
            End If
        Finally
            Cursor = Cursors.Default
        End Try
        Return bRet
    End Function

    Public Sub UndoPost()
        Dim sb As StringBuilder = New StringBuilder

        ' AndAlso short-circuits, so PostTransaction is only read when a posting transaction id
        ' exists; once its accounting date is closed the post cannot be undone and a release is
        ' suggested instead.
        If Me.CaseBond.PostTransactionID > 0 AndAlso Me.CaseBond.PostTransaction.AccountingDateIsClosed Then
            sb.Append("The transaction that posted this bond has already been closed out." & vbLf)
            sb.Append("Please release this bond instead.")
            MessageBox.Show(sb.ToString(), "Cannot Undo Post", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Else
            ' dont get into resolutio when undoing posting
            Me.CaseBond.UndoPost(False)
        End If
    End Sub

    Public Sub UndoForfeit()
        ' The status check uses Is, so it matches only the same FORFEITED or ESTREATUREUNPAID
        ' object from the global list; any other status with a forfeit date does nothing and shows
        ' no message.
        If Me.CaseBond.ForfeitDate = Nothing Then
            MessageBox.Show("This bond has not been forfeited.", "Bond Is Not Forfeited", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        ElseIf Me.CaseBond.CurrentBondStatus Is CourtGlobal.Globals.BondStatuses.GetByBondStatus("FORFEITED") OrElse _
               Me.CaseBond.CurrentBondStatus Is CourtGlobal.Globals.BondStatuses.GetByBondStatus("ESTREATUREUNPAID") Then
            Me.CaseBond.UndoForfeit()
        End If
    End Sub

    Public Sub ForfeitBond()
        Dim lDate As Date
        Dim sMsg As String
        Dim sb As New StringBuilder

        Try
            ' Bonds marked NonCase skip the case check; any other bond needs a CaseID above zero.
            If Me.CaseBond.NonCase = False AndAlso Me.CaseBond.CaseID <= 0 Then
                sb.Append("This Bond has not been assigned to a case and cannot be forfeited.")
                MessageBox.Show(sb.ToString(), "Cannot Forfeit", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Exit Sub
            End If

            ' The checks run in this order: posted, not yet forfeited, not yet released; the first
            ' failing one is the only message shown.
            If Me.CaseBond.PostDate = Nothing Then
                MessageBox.Show("This bond is not posted and cannot be forfeited.", "Cannot Forfeit", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            ElseIf Me.CaseBond.ForfeitDate <> Nothing Then
                MessageBox.Show("This bond is already forfeited.", "Cannot Forfeit", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            ElseIf Me.CaseBond.ReleasedDate <> Nothing Then
                MessageBox.Show("This bond is already released.", "Cannot Forfeit", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Else

                lDate = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime
                ' Surety bonds are estreated with a chosen date; the prompt uses the ESTREAT
                ' action's description when that action exists, else "Estreat". Cancelling exits,
                ' and Finally still restores the cursor.
                If Me.CaseBond.SuretyBondBehavior Then
                    Me.Cursor = Cursors.WaitCursor

                    sMsg = "Estreat"
                    If CourtGlobal.Globals.BondActions.GetByBondAction("ESTREAT") IsNot Nothing Then sMsg = CourtGlobal.Globals.BondActions.GetByBondAction("ESTREAT").BondActionDescription

                    Using frmD As New frmGetDate(sMsg, lDate)
                        If frmD.ShowDialog <> DialogResult.OK Then Exit Sub
                        lDate = frmD.dtpDate.Value
                    End Using
                End If
                ' Non-surety bonds are forfeited at once using the database server's time, with no
                ' date prompt.
                If Me.CaseBond.SuretyBondBehavior Then
                    Me.CaseBond.Estreat(lDate)
                Else
                    Me.CaseBond.Forfeit(lDate)
                End If
                ' Refreshes the controls after the bond's state has changed.
                Me.SetPertinentControls()
            End If
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Public Sub UndoRelease()
        Dim sb As StringBuilder = New StringBuilder
        Dim frmO As frmOverride

        ' With no checks, or with checks not yet created, the release is undone directly; created
        ' checks need a Yes answer and then an accepted supervisor override.
        If Me.CaseBond.Checks.Count > 0 Then
            If Me.CaseBond.Checks.ChecksAreCreated = False Then
                Me.CaseBond.UndoRelease()
            Else
                sb.Append("At least one check for this release has already been created." & vbLf)
                sb.Append("Would you like to enter a supervisor override to reverse this release anyway?")

                If MessageBox.Show(sb.ToString, "Override?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    frmO = New frmOverride(Me.CaseBond.ToBaseItem, "Undo release after check is created.")
                    Try
                        If frmO.ShowDialog = DialogResult.OK Then
                            Me.CaseBond.UndoRelease()
                        End If
                    Finally
                        ' The override form is disposed in Finally whether or not the override was
                        ' granted.
                        If frmO IsNot Nothing Then CType(frmO, IDisposable).Dispose()
                    End Try
                End If
            End If
        Else
            Me.CaseBond.UndoRelease()
        End If
    End Sub


    ''' <summary>
    ''' Runs the whole release: permission and CanRelease checks, choosing the date, the
    ''' case-assignment question, then the cash path through frmReleaseBond or the surety path with
    ''' one check recipient, and finally check reload, image attachment and receipt printing.
    ''' </summary>
    Public Shared Sub ReleaseBond(pbondaction As cBondAction, ByRef cbond As cCaseBond, loadCheck As Boolean, LoadChecks As Action(Of Boolean), ByRef cursor As Cursor, ReleaseBond_PaymentError As cCaseBond.PaymentErrorEventHandler, Optional extraCaseFees As IEnumerable(Of cCaseFee) = Nothing)
        Dim sb As StringBuilder
        Dim answer As DialogResult
        Dim lDate As Date
        Dim mFees As List(Of cCaseFee)
        Dim mPayAction As cTransaction

        Try
            Dim mQLookup As cLookup = Nothing
            ' The override right is checked only when the bond type does not demand disposed
            ' charges and a required or linked charge is still undisposed; the right key is the
            ' type code plus "ReleaseUndisposed", so code "CB" checks "CBReleaseUndisposed".
            Dim blnOverrideUndisposedChargePermission As Boolean = False
            ' if bond type has RequireCharge  or it has a casecharge 
            ' then check permission

            ' only check permission if Release Without Disposed Charge is set to true for the bond type
            If Not cbond.BondType.RequireChargesDisposedToRelease AndAlso _
                ((cbond.BondType.RequireChargeLink AndAlso Not cbond.ChargeIsDisposed(True)) OrElse (cbond.CaseCharge IsNot Nothing AndAlso Not cbond.ChargeIsDisposed(True))) Then
                If CourtGlobal.CheckRights(cbond.ToBaseItem, "Release with un-disposed charges", $"{cbond.BondType.BondTypeCode}ReleaseUndisposed") Then
                    blnOverrideUndisposedChargePermission = True
                End If
            End If
            ' mQLookup starts as Nothing and is read after CanRelease; when its key is InCustody
            ' the refusal becomes a Yes/No question, and every other refusal ends the release.
            sb = cbond.CanRelease(mQLookup, blnOverrideUndisposedChargePermission)
            Dim sb1 As New StringBuilder()
            If sb.Length > 0 Then
                If mQLookup IsNot Nothing AndAlso String.Compare(mQLookup.LookupKey, "InCustody", True) = 0 Then
                    ' ask if can still be released even though in custody
                    sb1.Append(sb.ToString)
                    sb1.AppendLine("")
                    sb1.AppendLine($"However, it appears that the defendant is in custody at {mQLookup.Description}.")
                    sb1.Append("Do you wish to release this bond anyway?")

                    If MessageBox.Show(sb1.ToString, "Defendant In Custody", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
                        Exit Sub
                    End If
                Else
                    sb1.Append("This bond cannot be released for the following reason(s):" & vbLf)
                    sb1.Append(sb.ToString)
                    MessageBox.Show(sb1.ToString, "Cannot Release Bond", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Exit Sub
                End If
            End If

            ' A prompted date keeps the server time if the dialog is cancelled; otherwise
            ' GetReleaseDate works out the date, told whether the defendant appears to be in
            ' custody.
            lDate = Nothing
            If pbondaction IsNot Nothing AndAlso pbondaction.PromptForActionDate Then
                lDate = CourtGlobal.Database.GetCurrentDateTime
                Using frmD As New frmGetDate(pbondaction.BondAction, lDate)
                    If frmD.ShowDialog = DialogResult.OK Then
                        lDate = frmD.dtpDate.Value
                    End If
                End Using
            Else
                ' Page 4 of bondstateforms.doc

                lDate = cbond.GetReleaseDate(mQLookup IsNot Nothing AndAlso String.Compare(mQLookup.LookupKey, "InCustody", True) = 0, "", "")
            End If

            ' A surety bond still without a date must get one from the user; cancelling here
            ' aborts the release.
            If cbond.SuretyBondBehavior AndAlso lDate = Nothing Then
                ' if cant release because surety bond has already been estreatured
                ' then set release date which could set bondstatus to release where you can do the undoestreature


                Using frmD As New frmGetDate("Release", lDate)
                    If frmD.ShowDialog <> DialogResult.OK Then
                        Exit Sub
                    End If
                    lDate = frmD.dtpDate.Value
                End Using
            End If

            ' The message builder is cleared for reuse instead of being recreated.
            sb1.Length = 0
            If cbond.NonCase = False AndAlso cbond.CaseID <= 0 Then
                sb1.Append("This bond has not been assigned to a case. Do you still wish to release this bond?")

                answer = MessageBox.Show(sb1.ToString(), "Bond Not Assigned", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If answer = DialogResult.No Then
                    ' in addition to setting CanRelease = false set CanReleaseEstreature to false which is done in Can Release 
                    ' for Surety Bonds as default value is false and no error messages are given
                    cbond.CanReleaseEstreated = False
                    Exit Sub
                End If

                sb1 = New StringBuilder
            End If

            mFees = Nothing
            ' The fees to collect on release come from the bond; extra case fees are appended
            ' below only on the cash path.
            mFees = cbond.GetFeesToPay

            mPayAction = Nothing
            If cbond.CashBondBehavior Then
                If extraCaseFees IsNot Nothing Then mFees.AddRange(extraCaseFees)   ' if bond fee same as charge fee then 2 ReleaseFee records are created
                ' other wise the second one does not get created and payment of wait for judge becomes negative and goes on the bund at GL back
                Dim mcasecharge = cbond.ParentCase

                ' The release form collects the disbursement and financial details; Release then
                ' returns the payment transaction used for the receipt prompt further down.
                Using frmD As New frmReleaseBond(cbond, mFees)
                    frmD.BackColor = CourtConstants.Colors.BaseBlue
                    If frmD.ShowDialog = DialogResult.OK Then
                        Try
                            cursor = Cursors.WaitCursor
                            ' The payment-error handler is attached only for the Release call and
                            ' removed in Finally, so repeated releases do not stack handlers on
                            ' the bond.
                            AddHandler cbond.PaymentError, ReleaseBond_PaymentError
                            mPayAction = cbond.Release(lDate, frmD.DisbursementManager, Nothing, pbondaction, frmD.MasterFinancial)
                        Catch
                            Throw
                        Finally
                            RemoveHandler cbond.PaymentError, ReleaseBond_PaymentError
                            cursor = Cursors.Default
                        End Try
                    End If
                End Using
            Else

                ' cashbond flag is false so you are releasing surety bonds immediately not estreated ones 
                ' this CheckRecipient code is needed to know how much of the bond can be released as surety check for full bond amount in small boxes
                cursor = Cursors.WaitCursor
                ' The surety path pays one recipient, the depositor object or else the depositor's
                ' name, for the available amount less pending checks; 1000 available with 250
                ' pending gives 750.
                Dim cr As cCheckRecipient = Nothing
                If cbond.Depositor IsNot Nothing Then
                    cr = New cCheckRecipient(cbond.Depositor, cbond.BondAmountAvailable - cbond.AmountOfPendingChecks)
                Else
                    cr = New cCheckRecipient(cbond.DepositorName, cbond.BondAmountAvailable - cbond.AmountOfPendingChecks)
                End If

                Dim Recipients As Collection(Of cCheckRecipient) = New Collection(Of cCheckRecipient)
                Recipients.Add(cr)
                ' This Release overload returns refusal text rather than a transaction, so
                ' mPayAction stays Nothing and no receipt prompt follows.
                sb = cbond.Release(lDate, Recipients, False, Nothing, pbondaction)
                If sb.Length > 0 Then
                    MessageBox.Show(sb.ToString, "Cannot Release Bond", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End If
                cursor = Cursors.Default
            End If

            If mFees IsNot Nothing Then
                mFees.Clear()
            End If
            mFees = Nothing

            ' The caller decides whether the checks list is reloaded through its callback.
            If loadCheck Then
                LoadChecks(True)
            End If


            ' ask if want to attacth image to check
            If cbond.Check Is Nothing = False AndAlso cbond.ParentCase IsNot Nothing Then

                ' ask about attaching image to bondcheck

                If MessageBox.Show("Do you want to attach an image to this bond check?", "Attach Image to Bond?", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    ' Offered only when the release produced a check and the bond has a parent
                    ' case.
                    Using frmI1 As New frmAttachImageToBondCheck(cbond.ParentCase, cbond)
                        frmI1.ShowDialog()
                    End Using
                End If
            End If


            ' Printing is offered only after a cash release that returned a payment and when the
            ' bond type asks for a receipt on release.
            If mPayAction IsNot Nothing AndAlso cbond.BondType.PropmptForReceiptOnRelease Then
                If MessageBox.Show("Print Receipt?", "Print Option", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    mPayAction.PrintReceipt()
                End If
            End If

            ' payment taken also
        Catch
            ' Exceptions are passed on unchanged; Finally resets the cursor either way.
            Throw
        Finally
            cursor = Cursors.Default
        End Try
    End Sub

    Public Sub ReleaseBond(pbondaction As cBondAction)

        ' Me.Cursor is passed ByRef, so VB copies the final cursor value back into the property
        ' when the shared method returns.
        ReleaseBond(pbondaction, Me.CaseBond, True, AddressOf Me.LoadChecks, Me.Cursor, AddressOf Me.ReleaseBond_PaymentError)
    End Sub

    ''' <summary>
    ''' Shows each payment error raised by the bond during Release as a warning box.
    ''' </summary>
    Private Sub ReleaseBond_PaymentError(sender As Object, e As String)
        MessageBox.Show(e, "Release Bond", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    Public Sub UndoPayEstreature()
        Dim sb As StringBuilder = New StringBuilder
        ' A non-surety bond with a forfeit fee is rejected as the wrong type; otherwise a
        ' ForfeitTransactionID of zero or less means nothing was paid to undo.
        If Me.CaseBond.SuretyBondBehavior = False AndAlso Me.CaseBond.ForfeitBondFeeID > 0 Then
            sb.Append("This bondtype cannot be estreated.")
            MessageBox.Show(sb.ToString(), "Wrong Bond Type", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        ElseIf Me.CaseBond.ForfeitTransactionID <= 0 Then
            sb.Append("This bond has not been paid.")
            MessageBox.Show(sb.ToString(), "Bond Is Not Paid", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        Else
            ' The undo result replaces the local builder; empty text means success.
            sb = Me.CaseBond.UndoPayEstreature()
            If sb.Length > 0 Then
                MessageBox.Show(sb.ToString, "Failed To Undo Estreature", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If
        End If
    End Sub

#End Region

#Region "Delegates"

#End Region

#Region "Partial Class GUI "
#End Region

End Class
