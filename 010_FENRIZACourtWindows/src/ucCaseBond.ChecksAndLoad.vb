' Manages a court case bond editor: it locks or unlocks the defendant, depositor and insurer
' fields, lists the bond's fee payments and checks, and carries out posting, release, undo and
' motion-to-set-aside actions. Most actions read and change the shared CaseBond object, check its
' status and flags first, and stop with a message box when a rule is not met. LoadChecks clears
' both displays with RemoveCheckLabels, then rebuilds them through CreatePaymentLabel and
' CreateCheckLabel, so the label panel and the fgTransactions grid show the same entries. Load
' sets mbLoading and bLoaded around setup, and read-only changes are routed back into the party
' and control refresh methods.
Imports System.ComponentModel
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Utils
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Collections
Imports FENRIZA.DradaNo
Imports FENRIZA.SharedRemoting

Partial Public Class ucCaseBond
    Inherits FENRIZABaseSingleUC

#Region " Methods "

    ''' <summary>
    ''' Works out whether one party's text fields can be edited. The order matters: a Receipted or
    ''' later status forces read-only, then the control's own ReadOnly is OR'd in, and a NonCase
    ''' bond then replaces both with just Me.ReadOnly. For example, a receipted bond on an editable
    ''' control gives read-only, but the same bond marked NonCase becomes editable again.
    ''' </summary>
    Private Sub SetPartyControls(ByVal pePartyType As ePartyType, ByVal pbReadOnly As Boolean)
        Dim bEnabled As Boolean = False

        If CaseBond IsNot Nothing AndAlso CaseBond.CurrentBondStatus IsNot Nothing Then
            If CaseBond.CurrentBondStatus.EnumBondStatus >= eBondStatus.Receipted Then
                pbReadOnly = True
            End If
        End If

        pbReadOnly = pbReadOnly OrElse Me.ReadOnly

        If CaseBond IsNot Nothing AndAlso CaseBond.NonCase Then
            pbReadOnly = Me.ReadOnly
        End If

        ' Despite its name, this flag is true whenever the bond has a BondType set, so the bond
        ' type's Require...Party settings apply to every typed bond.
        Dim bHasPayments As Boolean = CaseBond IsNot Nothing AndAlso CaseBond.BondType IsNot Nothing
        Select Case pePartyType
            Case ePartyType.Defendant
                '' If the bond has payments then we cannot alter the defendant party. This could result in fee allocations being out of sync.
                If bHasPayments Then
                    ' A bond type that requires a defendant party keeps the defendant fields
                    ' locked, even when nothing else would.
                    pbReadOnly = CaseBond.BondType.RequireDefendantParty Or pbReadOnly
                End If
                bEnabled = (Not (pbReadOnly))
                txtDefName.Enabled = bEnabled
                txtDefAddress1.Enabled = bEnabled
                txtDefAddress2.Enabled = bEnabled
                txtDefCity.Enabled = bEnabled
                txtDefState.Enabled = bEnabled
                txtDefZip.Enabled = bEnabled
                txtDefCountry.Enabled = bEnabled
                ' The search and clear buttons depend only on the control's ReadOnly, not on bond
                ' status, so a party can still be swapped or cleared when its address fields are
                ' locked.
                btnClearDefendant.Enabled = Not Me.ReadOnly
                btnSearchDefendantParty.Enabled = Not Me.ReadOnly

            Case ePartyType.Depositor
                '' If the bond has payments then we cannot alter the depositor. This could result in fee and bond F&W allocations being out of sync.
                If bHasPayments Then
                    pbReadOnly = CaseBond.BondType.RequireDepositorParty Or pbReadOnly
                End If
                bEnabled = (Not (pbReadOnly))
                ' The party code box is set through ReadOnly rather than Enabled, and only status
                ' and the control's ReadOnly count, so RequireDepositorParty does not lock it.
                If CaseBond IsNot Nothing AndAlso CaseBond.CurrentBondStatus IsNot Nothing AndAlso
                    CaseBond.CurrentBondStatus.EnumBondStatus >= eBondStatus.Receipted Then
                    txtPartyCode.ReadOnly = True
                Else
                    txtPartyCode.ReadOnly = Me.ReadOnly
                End If
                txtDepName.Enabled = bEnabled
                txtDepAddr1.Enabled = bEnabled
                txtDepAddr2.Enabled = bEnabled
                txtDepCity.Enabled = bEnabled
                txtDepState.Enabled = bEnabled
                txtDepZip.Enabled = bEnabled
                txtDepCountry.Enabled = bEnabled
                btnSearchDepositorParty.Enabled = Not Me.ReadOnly
                btnClearDepositor.Enabled = Not Me.ReadOnly
            Case ePartyType.Insurer
                ''  If the bond has payments we cannot clear out the insurer.
                bEnabled = (Not (pbReadOnly))

                If CaseBond IsNot Nothing AndAlso CaseBond.CurrentBondStatus IsNot Nothing AndAlso
                    CaseBond.CurrentBondStatus.EnumBondStatus >= eBondStatus.Receipted Then
                    txtInsurerPartyCode.ReadOnly = True
                Else
                    txtInsurerPartyCode.ReadOnly = Me.ReadOnly
                End If

                txtInsurer.Enabled = bEnabled
                txtInsurerAddress.Enabled = bEnabled
                btnSearchInsurer.Enabled = Not Me.ReadOnly

        End Select

        ' bEnabled keeps the value from whichever branch ran; for any party type other than the
        ' three handled, it stays False and the assigned-to name is disabled.
        txtAssignedToName.Enabled = bEnabled

    End Sub

    ''' <summary>
    ''' Shared handler for both edit buttons. The party is chosen from the button's name: a name
    ''' containing "Depositor" edits the depositor, and any other name edits the defendant.
    ''' </summary>
    Private Sub EditParty(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditDefendant.Click, btnEditDepositor.Click
        Try
            Dim btn As Button = TryCast(sender, Button)
            Dim eType As ePartyType = ePartyType.Defendant
            Dim party As cParty = Nothing

            If btn IsNot Nothing Then
                If btn.Name.Contains("Depositor") Then
                    eType = ePartyType.Depositor
                    party = CaseBond.Depositor
                Else
                    eType = ePartyType.Defendant
                    party = CaseBond.Defendant
                End If

                ' With no party attached there is nothing to edit, so the click does nothing.
                If party IsNot Nothing Then

                    Using frm As New frmEditParty(party, False, Nothing)
                        '' Load Party Information
                        frm.LoadPartyInformation()
                        If frm.ShowDialog() = DialogResult.OK Then
                            '' Commit the changes.
                            If eType = ePartyType.Defendant Then
                                ' After a confirmed edit, the cached party object is cleared and
                                ' only the party ID from the dialog is stored on the bond.
                                CaseBond.Defendant = Nothing
                                CaseBond.DefendantPartyID = frm.Party.PartyID
                            ElseIf eType = ePartyType.Depositor Then
                                CaseBond.Depositor = Nothing
                                CaseBond.DepositorPartyID = frm.Party.PartyID
                            End If
                        End If
                    End Using
                End If
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try

    End Sub

    ''' <summary>
    ''' Picks the posting date, checks the bond with CanPost, and calls PostBond only if CanPost
    ''' returns no errors. The date starts as the database server's current time and is replaced in
    ''' only one of two cases: a bond with a hold-fee receipt, or a surety bond.
    ''' </summary>
    Private Sub TryPostBond()
        Try
            Dim dtTemp As Date = CourtGlobal.Database.GetCurrentDateTime()

            If CaseBond.HoldFeeReceiptNumber > 0 Then
                ''  Let's look for the receipt date of the bondholdfee.

                Dim cList As cTransactions = TryCast(cboReceiptNumber.DataSource, cTransactions)

                If cList IsNot Nothing Then
                    ' Uses the cashier date of the receipt selected in cboReceiptNumber, so the
                    ' posting date matches when the hold fee was taken. This index assumes a row
                    ' is selected in the combo.
                    dtTemp = cList.Items(cboReceiptNumber.SelectedIndex).CashierDate
                End If

                cList = Nothing

            ElseIf CaseBond.SuretyBondBehavior Then
                '' Surety bonds allow you to decide the posting date we will get it from you brave soul.

                Using frm As New frmGetDate("Post", dtTemp)
                    ' Cancelling the date prompt ends the post attempt with nothing changed.
                    If frm.ShowDialog <> DialogResult.OK Then
                        Exit Sub
                    Else
                        dtTemp = frm.dtpDate.Value
                    End If
                End Using

            End If

            Dim sErrors As Text.StringBuilder
            sErrors = CaseBond.CanPost()


            ' CanPost returns a builder of reasons; any text at all blocks posting and is shown
            ' between a fixed header and footer.
            If sErrors.Length > 0 Then
                Dim sTempMsg As New Text.StringBuilder

                sTempMsg.Append("This bond cannot be posted for following reason(s)." & vbLf)
                sTempMsg.Append(sErrors.ToString)
                sTempMsg.Append("Please correct these errors and try again.")
                MessageBox.Show(sTempMsg.ToString(), "Unable To Post", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            '' All good post the bond.
            PostBond(dtTemp)

        Catch ex As Exception
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' Checks a zip code against the zip code table and fills in city, state and zip from a match
    ''' or from the chooser dialog. An empty zip does nothing. With both city and state filled in,
    ''' it only checks that the combination exists. Otherwise it searches by zip plus whichever of
    ''' city or state is given.
    ''' </summary>
    Private Sub AutoAssignZipCode(ByRef zipCode As TextBox, ByRef city As TextBox, ByRef state As TextBox)
        Dim zipIterator As Int32 = 0

        If CourtGlobal.IsNullEmptyOrWhiteSpace(zipCode.Text) Then Exit Sub
        Dim lZips As New cZipCodes(CourtGlobal.Globals.Database, CourtGlobal.Globals)

        If Not CourtGlobal.IsNullEmptyOrWhiteSpace(city.Text) AndAlso Not CourtGlobal.IsNullEmptyOrWhiteSpace(state.Text) Then
            If Not lZips.Exists(zipCode.Text, city.Text, state.Text) Then
                ' The offer to create the entry is added to the prompt only for users with access
                ' to the zip code admin rights entry.
                If MessageBox.Show(String.Format("The city, state, and zip code combination that you specified does not exist in the database, would you like to search{0}?",
                                       If(CourtGlobal.Globals.Database.CurrentUser.Rights.CanAccess("Admin_tblZipCode"), " or create this entry", String.Empty)), "Choose Zip Code", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

                    Using frm As New CourtControls.frmZipCodeChooser(Nothing)
                        frm.SearchZipCode = zipCode.Text
                        frm.SearchCity = city.Text
                        frm.SearchState = state.Text


                        If frm.ShowDialog() = DialogResult.OK Then
                            city.Text = frm.SelectedZipCode.City
                            state.Text = frm.SelectedZipCode.State
                            zipCode.Text = frm.SelectedZipCode.ZipCode
                        End If

                    End Using
                End If
            End If
        Else
            ''  First thing we want to do is find out if we have a single zipcode by itself
            lZips.Load(String.Format("SELECT {0} FROM {1} WHERE ZipCode = '{2}'{3}{4}",
                        lZips.GetCSVListofDBFields(), lZips.GetTableName, zipCode.Text.Replace("'", "''"), If(CourtGlobal.IsNullEmptyOrWhiteSpace(city.Text), String.Empty, String.Concat(" AND City = '", city.Text.Replace("'", "''"), "'")), If(CourtGlobal.IsNullEmptyOrWhiteSpace(state.Text), String.Empty, String.Concat(" AND State = '", state.Text.Replace("'", "''"), "'"))))
            ' The match count decides the outcome: more than one opens the chooser with those
            ' rows, exactly one fills all three boxes directly, and none offers a search. For
            ' example, a zip shared by two cities opens the chooser.
            zipIterator = lZips.Count()
            If zipIterator > 1 Then
                Using frm As New CourtControls.frmZipCodeChooser(lZips)
                    If frm.ShowDialog() = DialogResult.OK Then
                        city.Text = frm.SelectedZipCode.City
                        state.Text = frm.SelectedZipCode.State
                        zipCode.Text = frm.SelectedZipCode.ZipCode
                    End If

                End Using
            ElseIf zipIterator = 1 Then
                city.Text = lZips.Items(0).City
                state.Text = lZips.Items(0).State
                zipCode.Text = lZips.Items(0).ZipCode
            Else
                ' The message names only the fields that were given. For example, a zip with a
                ' state but no city reads "The state and zip code...".
                If MessageBox.Show(String.Format("The {0}{1}zip code that you specified does not exist in the database, would you like to search{2}?",
                      If(CourtGlobal.IsNullEmptyOrWhiteSpace(city.Text), String.Empty, "city and "),
                      If(CourtGlobal.IsNullEmptyOrWhiteSpace(state.Text), String.Empty, "state and "),
                      If(CourtGlobal.Globals.Database.CurrentUser.Rights.CanAccess("Admin_tblZipCode"), " or create this entry", String.Empty)), "Choose Zip Code", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

                    Using frm As New CourtControls.frmZipCodeChooser(Nothing)
                        frm.SearchZipCode = zipCode.Text
                        frm.SearchCity = city.Text
                        frm.SearchState = state.Text

                        If frm.ShowDialog() = DialogResult.OK Then
                            city.Text = frm.SelectedZipCode.City
                            state.Text = frm.SelectedZipCode.State
                            zipCode.Text = frm.SelectedZipCode.ZipCode
                        End If

                    End Using
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Issue a refund to be cashiered for the status of Estreated Paid(Amount).
    ''' </summary>
    Public Sub ReleasePaidAmount(ByVal pbondaction As cBondAction)
        ' The outer Finally puts the cursor back even if the confirmation or release throws.
        Try
            Dim sBuilder As New Text.StringBuilder
            sBuilder.Append("Are you sure you want to refund this bond?")
            If (MessageBox.Show(sBuilder.ToString(), "Refund Confirmation", _
                                 MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes) Then
                Dim fSupervisor As frmOverride
                fSupervisor = New frmOverride(CType(CaseBond, FENRIZABaseClassItem).ToBaseItem(),
                                              "Refund Paid Amount of Estreated Surety Bond")

                Try
                    If fSupervisor.ShowDialog() = DialogResult.OK Then
                        ' CanReleaseEstreated is set only after a supervisor approves the
                        ' override, and before ReleaseBond runs, which it may depend on.
                        CaseBond.CanReleaseEstreated = True
                        Me.Cursor = Cursors.WaitCursor
                        Me.ReleaseBond(pbondaction)
                    End If
                Finally
                    If fSupervisor IsNot Nothing Then
                        fSupervisor.Dispose()
                    End If
                End Try

                Me.Cursor = Cursors.Default
            End If
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Undoes a paid-amount release only when three checks pass, in this order: bond type, release
    ''' flag, and checks. The first failing check shows its message and stops.
    ''' </summary>
    Public Sub UndoReleasePaidAmount()
        Dim sTemp As New Text.StringBuilder

        ' A non-surety bond that has a forfeit bond fee is rejected as one that cannot be
        ' estreated.
        If (CaseBond.SuretyBondBehavior = False AndAlso CaseBond.ForfeitBondFeeID > 0) Then
            sTemp.Append("This bond type cannot be estreated.")
            MessageBox.Show(sTemp.ToString(), "Cannot Perform Action", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If (CaseBond.CanReleaseEstreated = False) Then
            sTemp.Append("This bond has not been released")
            MessageBox.Show(sTemp.ToString(), "Cannot Perform Action", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' If any checks have already been created for the bond, those checks must be voided before
        ' the release can be undone.
        If (CaseBond.Checks.ChecksAreCreated() = True) Then
            sTemp.Append("At least one check has already been paid so the action cannot be performed." & vbLf)
            sTemp.Append("Please void the checks this bond has created before undoing this release.")
            MessageBox.Show(sTemp.ToString(), "Cannot Perform Action", MessageBoxButtons.OK, MessageBoxIcon.Question)
            Exit Sub
        End If

        CaseBond.UndoReleasePaidAmount(False)
    End Sub

    Sub UndoMotion()
        Dim sTemp As New Text.StringBuilder

        If CaseBond.SuretyBondBehavior = False AndAlso CaseBond.ForfeitBondFeeID > 0 Then
            sTemp.Append("This bondtype cannot be motioned.")
            MessageBox.Show(sTemp.ToString, "Wrong Bond Type", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Status is compared by object identity with the entry from the global BondStatuses list,
        ' so CurrentBondStatus must be that same shared instance. An unset ForfeitDate
        ' (Date.MinValue) means the bond was never forfeited.
        If CaseBond.ForfeitDate = Date.MinValue OrElse CaseBond.CurrentBondStatus IsNot CourtGlobal.Globals.BondStatuses.GetByBondStatus("RELEASED") Then
            sTemp.Append("This bond has not been motioned to set aside.")
            MessageBox.Show(sTemp.ToString, "Cannot Perform Action", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        CaseBond.UndoMotionToSetAside()
    End Sub

    Public Sub MotionBond()
        Dim sTemp As New Text.StringBuilder

        ' Date.MinValue here marks a bond that was never forfeited, so there is nothing to set
        ' aside.
        If CaseBond.ForfeitDate = Date.MinValue Then
            sTemp.Append("This bond is not in estreature.  It cannot be motioned.")
            MessageBox.Show(sTemp.ToString, "Cannot Motion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' An unpaid estreature is set aside with an amount of zero after a simple confirmation;
        ' any other forfeited status asks for the amount in frmMotionBond.
        If CaseBond.CurrentBondStatus Is CourtGlobal.Globals.BondStatuses.GetByBondStatus("ESTREATUREUNPAID") Then
            sTemp.Append("Are you sure you want to release this bond?")
            If MessageBox.Show(sTemp.ToString, "Release Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                CaseBond.MotionToSetAside(0D)
            End If
        Else
            Using frm As New frmMotionBond(CaseBond)
                If frm.ShowDialog = DialogResult.OK Then
                    CaseBond.MotionToSetAside(frm.Amount)
                End If
            End Using
        End If
    End Sub


    ''' <summary>
    ''' Rebuilds both the label panel and the transaction grid: fee payments tied to this bond come
    ''' first, then check details for this bond. Passing pbReload drops the bond's loaded checks
    ''' first so they are read again.
    ''' </summary>
    Private Sub LoadChecks(Optional ByVal pbReload As Boolean = False)

        If pbReload Then
            CaseBond.UnloadChecks()
        End If

        ' The pending label is hidden up front and shown again only if a check with number 0 is
        ' found below.
        lblChecksPending.Visible = False


        Dim transactionRowCount As Integer = 0

        RemoveCheckLabels()

        ' Cutting the row count back to the fixed rows keeps the grid headers and removes all data
        ' rows.
        fgTransactions.Rows.Count = fgTransactions.Rows.Fixed

        If CaseBond IsNot Nothing Then
            Dim pLabel As Label = Nothing
            Dim r As Row = Nothing
            If CaseBond.TransactionPayments IsNot Nothing Then
                ' Refreshing the payments before reading them makes the grid show current payments
                ' rather than cached ones.
                CaseBond.TransactionPayments.Refresh()
            End If
            If (CaseBond.TransactionPayments IsNot Nothing) Then
                For Each tp As cTransactionPayment In CaseBond.TransactionPayments

                    ' Transaction payments can cover several bonds; only rows for this bond are
                    ' listed.
                    If tp.CaseBondID = CaseBond.CaseBondID Then
                        For Each dr As DataRow In tp.CaseFeesPaid().Rows
                            pLabel = CreatePaymentLabel(dr)
                            Me.pnlChecks.Controls.Add(pLabel)
                            pLabel.BringToFront()

                            r = fgTransactions.Rows.Add()
                            ' A negative AmountPaid marks a reversed payment and is shown as "VOID
                            ' Paid Fee".
                            If CDec(dr("AmountPaid")) >= 0 Then
                                r("DisburseType") = "Paid Fee"
                            Else
                                r("DisburseType") = "VOID Paid Fee"
                            End If
                            r("Reference") = dr("CaseNumber").ToString() + " - " + dr("FeeCode").ToString()
                            r("CashierDate") = dr("CashierDate")
                            r("DisburseAmount") = dr("AmountPaid")

                            transactionRowCount += 1
                        Next
                    End If
                Next
            End If

            For Each c As cCheck In CaseBond.Checks
                For Each cd As cCheckDetail In c.CheckDetails
                    ' One check can pay several bonds, so only the detail lines for this bond are
                    ' shown, each with its own InvoiceAmount.
                    If cd.BondID = CaseBond.CaseBondID Then
                        pLabel = CreateCheckLabel(c, cd)
                        Me.pnlChecks.Controls.Add(pLabel)
                        pLabel.BringToFront()

                        r = fgTransactions.Rows.Add()
                        r("DisburseType") = "Check"
                        r("Reference") = c.CheckNumber.ToString()
                        If Not cd.Valid Then
                            ' Reference text follows the check number. An invalid detail shows
                            ' "CANCELLED" when the number is -1 and "VOID" otherwise. A valid
                            ' detail shows the number (plus the reconcile date once cleared) when
                            ' it is positive, "PENDING" when it is 0, and for example "-3
                            ' CANCELLED" when it is negative.
                            If c.CheckNumber = -1 Then
                                r("Reference") = "CANCELLED"
                                r("CashierDate") = c.VoidDate
                            Else
                                r("Reference") = "VOID"
                                r("CashierDate") = c.VoidDate
                            End If
                        Else
                            If c.CheckNumber > 0 Then
                                r("Reference") = c.CheckNumber
                                If c.Status = eCheckStatus.Cleared Then
                                    r("Reference") = c.CheckNumber & " (CLEARED ON " & c.ReconcileDate & ")"
                                End If
                            Else
                                If c.CheckNumber = 0 Then
                                    r("Reference") = "PENDING"
                                    lblChecksPending.Visible = True
                                Else
                                    r("Reference") = c.CheckNumber.ToString() + " CANCELLED"
                                End If
                            End If
                        End If

                        ' When the check has a date it replaces the void date set above, so a
                        ' voided check with a check date shows the check date.
                        If (c.CheckDate <> Nothing) Then
                            r("CashierDate") = c.CheckDate
                        End If

                        r("DisburseAmount") = cd.InvoiceAmount
                        r("CheckName") = c.CheckName
                        transactionRowCount += 1
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Builds one fixed-width line for the panel: 25 characters of status, 12 of check date, a
    ''' 12-character right-aligned amount, two spaces, then the payee. The monospace font makes the
    ''' columns line up from one label to the next.
    ''' </summary>
    Private Function CreateCheckLabel(ByVal pcCheck As cCheck, ByVal pcCheckDetail As cCheckDetail) As Label
        Dim sTemp As New Text.StringBuilder
        Dim lCheckLabel As New Label
        Dim sCheckName As String

        lCheckLabel.Font = New Font(FontFamily.GenericMonospace.Name, 8, FontStyle.Regular)

        If Not pcCheckDetail.Valid Then
            sTemp.Append("CANCELLED".PadRight(25))
        Else
            If pcCheck.CheckNumber > 0 Then
                sTemp.Append(("CHK# " + pcCheck.CheckNumber.ToString()).PadRight(25))
            Else
                If pcCheck.CheckNumber = 0 Then
                    sTemp.Append("PENDING CHECK".PadRight(25))
                Else
                    sTemp.Append(("CHK#" + pcCheck.CheckNumber.ToString() + " CANCELLED").PadRight(25))
                End If
            End If
        End If

        ' A check with no date gets 12 blanks so the amount column stays in place.
        If pcCheck.CheckDate = Nothing Then
            sTemp.Append("".PadRight(12))
        Else
            sTemp.Append(pcCheck.CheckDate.ToString("MM/dd/yyyy").PadRight(12))
        End If

        ' For example, a NetAmount of 1234.5 becomes "$1,234.50", padded on the left to 12
        ' characters.
        sTemp.Append((pcCheckDetail.NetAmount.ToString("$#,##0.00")).PadLeft(12))
        sTemp.Append("  ")

        sCheckName = pcCheck.CheckName
        sTemp.Append(sCheckName)
        lCheckLabel.Text = sTemp.ToString()
        lCheckLabel.TextAlign = ContentAlignment.TopLeft

        lCheckLabel.Height = 15

        ' The label is named after the check detail ID, which tells it apart from the panel's
        ' header label that RemoveCheckLabels keeps.
        lCheckLabel.Name = pcCheckDetail.CheckDetailID.ToString()
        lCheckLabel.Dock = DockStyle.Top

        Return lCheckLabel
    End Function

    ''' <summary>
    ''' Lays out a payment row as case number (15), fee code (10), cashier date (12) and a
    ''' right-aligned amount (12). CashierDate and AmountPaid must hold values that CDate and CDec
    ''' can convert.
    ''' </summary>
    Private Function CreatePaymentLabel(ByRef pdr As DataRow) As Label
        Dim sTemp As New Text.StringBuilder
        Dim lPaymentLabel As New Label

        lPaymentLabel.Font = New Font(FontFamily.GenericMonospace.Name, 8, FontStyle.Regular)

        sTemp.Append(pdr("CaseNumber").ToString().PadRight(15))
        sTemp.Append(pdr("FeeCode").ToString().PadRight(10))
        sTemp.Append(CDate(pdr("CashierDate")).ToString("MM/dd/yyyy").PadRight(12, " "c))
        sTemp.Append((CDec(pdr("AmountPaid")).ToString("$#,##0.00")).PadLeft(12, " "c))
        lPaymentLabel.Text = sTemp.ToString()
        lPaymentLabel.TextAlign = ContentAlignment.TopLeft

        lPaymentLabel.Height = 15

        lPaymentLabel.Dock = DockStyle.Top

        Return lPaymentLabel
    End Function


    ''' <summary>
    ''' Walks the panel's controls from last to first because RemoveAt shifts later indexes down. It
    ''' removes everything except the control named lblCheckHeader.
    ''' </summary>
    Private Sub RemoveCheckLabels()
        For iInt As Int32 = Me.pnlChecks.Controls.Count - 1 To 0 Step -1
            If String.Compare(Me.pnlChecks.Controls(iInt).Name, "lblCheckHeader") <> 0 Then
                Dim ctlRemoved As Control = Me.pnlChecks.Controls(iInt)
                ' Each label got its own Font when it was created, so that font is disposed too,
                ' unless it is the panel's own font.
                Dim fntRemoved As Font = ctlRemoved.Font
                Me.pnlChecks.Controls.RemoveAt(iInt)
                ctlRemoved.Dispose()
                If fntRemoved IsNot Me.pnlChecks.Font Then
                    fntRemoved.Dispose()
                End If
            End If
        Next
    End Sub

    Private Sub InitializeOriginalCaseControls()
        If CaseBond IsNot Nothing AndAlso CaseBond.BondType IsNot Nothing AndAlso CaseBond.BondType.ShowOriginalCase Then
            ' Bond types that show the original case get a taller group box (280 instead of 198)
            ' to make room for those fields.
            Me.ugbBondInfo.Size = New Size(Me.ugbBondInfo.Size.Width, 280)
        Else
            Me.ugbBondInfo.Size = New Size(Me.ugbBondInfo.Size.Width, 198)
        End If
    End Sub

    Public Overrides Function Save() As Integer
        ' Only a bond that already has a database ID is saved from here.
        If CaseBond IsNot Nothing AndAlso CaseBond.CaseBondID > 0 Then
            CaseBond.Save()
        End If
    End Function

    Private Sub ucCaseBond_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        RemoveControlHandlers()

        If fgTransactions IsNot Nothing Then
            fgTransactions.Clear()
            fgTransactions.Dispose()
            fgTransactions = Nothing
        End If

        FenrizaClassAssigner1.Dispose()
        FenrizaClassAssigner1 = Nothing

        ' The payment type is disposed only when no collection owns it. An owned item is left for
        ' its collection to handle.
        If _PaymentType IsNot Nothing Then
            If _PaymentType.ParentCollection Is Nothing Then
                _PaymentType.Dispose()
            End If
        End If
        _PaymentType = Nothing

    End Sub

    ''' <summary>
    ''' Frees the transaction list bound to the receipt combo and then unbinds it, so the combo no
    ''' longer points at the disposed list.
    ''' </summary>
    Private Sub DisposeMystuff()
        Dim cList As cTransactions = TryCast(cboReceiptNumber.DataSource, cTransactions)

        If cList IsNot Nothing Then
            cList.Dispose()
        End If

        Me.cboReceiptNumber.DataSource = Nothing

    End Sub


    Private Sub ucCaseBond_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' mbLoading is set while the charge text and date limits are filled in, and cleared
            ' again before the toolbar and control states are set.
            mbLoading = True
            Me.ttbPaymentTypeID.Visible = False  ''Default to not visible.

            '' Set Charge Code and Description.  
            If (Not (CaseBond.CaseCharge Is Nothing)) AndAlso (Not (CaseBond.CaseCharge.CurrentPhaseStatute Is Nothing)) Then
                lblCharge.Text = CaseBond.CaseCharge.CurrentPhaseStatute.StatuteShortDescription
            Else
                lblCharge.Text = "No Charge Assigned"
            End If

            ' Capping the issued date at the database server's current time keeps users from
            ' entering a future issue date.
            pdbDateIssued.MaxDate = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime()

            mbLoading = False

            CourtGlobal.PopulateFormsOnToolbar(Me.utmMain, "CaseBonds", 0)

            SetPertinentControls()

            ' The control becomes read-only if either its parent collection control or its parent
            ' form is read-only.
            Me.ReadOnly = (ParentCollectionControl IsNot Nothing AndAlso ParentCollectionControl.ReadOnly) OrElse
                       (MyBase.ParentFENRIZAForm IsNot Nothing AndAlso MyBase.ParentFENRIZAForm.ReadOnly)

            bLoaded = True


            ' The receipt combo setup waits until the control has loaded and runs once, because
            ' the flag is cleared before the call.
            If bInitcboReceiptNumber Then
                bInitcboReceiptNumber = False
                InitializecboReceiptNumber()
            End If


        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        Finally
            ' The Finally block resets both flags even after an error, so the control never stays
            ' marked as loading.
            mbLoading = False
            bLoaded = True
        End Try
    End Sub

    ''' <summary>
    ''' can cancel change
    ''' </summary>
    Private Sub HandleReadOnlyBeingSetBySingleUC(ByVal sender As Object, ByVal e As ReadOnlyBeingSetEventArgs)
        ' Blocks any attempt to turn read-only off, while still letting it be turned on.
        If Not e.ReadOnly Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Refreshes all three parties before the general control states when read-only changes, so
    ''' their enabled state matches the new setting.
    ''' </summary>
    Private Sub ucCaseBond_ReadOnlyChanged(ByVal sender As Object, ByVal e As EventArgs)
        Me.UpdateDepositor()
        Me.UpdateDefendant()
        Me.UpdateInsurer()
        Me.SetPertinentControls()
    End Sub

#End Region

End Class
