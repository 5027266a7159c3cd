' Drives the bond actions on this control and keeps its controls in step with the bond object.
' Posting, forfeiting or estreating, motioning, refunding and generic do/undo actions all follow
' one path: check the bond's state, take the current time from the database, sometimes let the
' user pick a date, call the matching CaseBond method, then show any text it returns. Some steps
' (motion, release choice, override, refund) are raised as events for the host to handle.
' HandlePropertyChanged reacts to property changes by refreshing controls, importing parties by
' booking number and resetting the bond number.
Partial Public Class ucCaseBond
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC


#Region "Post/Void Bond"
    ''' <summary>
    ''' Posting stops early when the bond type names a post docket code that is missing from the
    ''' global docket code list. Otherwise it picks a post date and hands it to CaseBond.PostBond.
    ''' </summary>
    Private Sub PostBond()
        Dim dteCurrentTime As Date

        ' A bond with no type, or a type whose PostDocketCodeID is 0 or less, skips the docket
        ' code check entirely.
        If Not Me.CaseBond.BondType Is Nothing AndAlso Me.CaseBond.BondType.PostDocketCodeID > 0 Then
            If CourtGlobals.Globals.DocketCodes.Where(Function(x) x.DocketCodeID = Me.CaseBond.BondType.PostDocketCodeID).FirstOrDefault() Is Nothing Then
                Dim msg As New System.Text.StringBuilder
                msg.AppendLine("This bond type does have a postdocketcodeid but the corresponding docket code does not exist.")
                msg.AppendLine("Please correct this before posting a bond of this type")
                MessageBox.Show(msg.ToString(), "Invalid Configuration", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Exit Sub
            End If
        End If

        ' The database clock is used rather than the workstation clock, so all stations stamp the
        ' same time.
        dteCurrentTime = CourtGlobals.Globals.Database.GetCurrentDateTime

        ' Post date choice: a surety bond whose type does not default to the issue date lets the
        ' user pick a date, starting at the database time, and Cancel aborts the post. Any bond
        ' whose type defaults to the issue date uses DateIssued. Everything else, including a
        ' surety bond with no type, gets Nothing, which for a Date is its default value, so the
        ' database time fetched above is dropped.
        If CaseBond.SuretyBondBehavior AndAlso Not Me.CaseBond.BondType Is Nothing AndAlso Not Me.CaseBond.BondType.DefaultPostDateToIssueDate Then
            Using objCalendarForm As New frmShowCalendar(dteCurrentTime, "Post")
                If Not objCalendarForm.ShowDialog() = DialogResult.OK Then
                    Exit Sub
                Else
                    dteCurrentTime = objCalendarForm.SelectedDate
                End If
            End Using
        ElseIf Not Me.CaseBond.BondType Is Nothing AndAlso Me.CaseBond.BondType.DefaultPostDateToIssueDate Then
            dteCurrentTime = Me.CaseBond.DateIssued
        Else
            dteCurrentTime = Nothing
        End If

        Try
            Me.Cursor = Cursors.WaitCursor
            ' An empty returned string means the post went through; any other text explains why it
            ' did not.
            Dim retVal As String = Me.CaseBond.PostBond(dteCurrentTime, True, True, Nothing)
            If retVal.Length > 0 Then
                MessageBox.Show(retVal.ToString, "Unable To Post Bond", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            Throw
        Finally
            ' Runs even when PostBond throws, so the wait cursor never stays on.
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region
#Region "Forfeiture"
    ''' <summary>
    ''' The guards run in a fixed order: the bond must be on a case (unless NonCase), posted, not
    ''' yet forfeited and not yet released. A bond that fails several guards reports only the first.
    ''' Surety bonds are estreated on a user-chosen date; all others are forfeited at the database
    ''' time with no prompt.
    ''' </summary>
    Private Sub ForfeitBond()
        Dim msg As New System.Text.StringBuilder
        Dim dteNow As Date
        Try

            If Me.CaseBond.NonCase = False AndAlso Me.CaseBond.CaseID <= 0 Then
                msg.Append("This Bond has not been assigned to a case and cannot be forfeited.")
                MessageBox.Show(msg.ToString, "Cannot Forfeit", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' An unset Date equals Nothing, so this tests whether a post date was ever recorded.
            If Me.CaseBond.PostDate = Nothing Then
                MessageBox.Show("This bond is not posted and cannot be forefeited.", "Cannot Forfeit", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If Not Me.CaseBond.ForfeitDate = Nothing Then
                MessageBox.Show("This bond is already forfeited.", "Cannot Forfeit", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If Not Me.CaseBond.ReleasedDate = Nothing Then
                MessageBox.Show("This bond is already released.", "Cannot Forfeit", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            dteNow = CourtGlobals.Globals.Database.GetCurrentDateTime

            If Me.CaseBond.SuretyBondBehavior Then
                Me.Cursor = Cursors.WaitCursor
                ' The dialog title is the configured ESTREAT action description, or "Estreat" when
                ' that action is not set up. Cancelling leaves through Exit Sub, and the Finally
                ' block still resets the cursor.
                Using objCalendar As New frmShowCalendar(dteNow, If(CourtGlobals.Globals.BondActions.GetByBondAction("ESTREAT") IsNot Nothing, CourtGlobals.Globals.BondActions.GetByBondAction("ESTREAT").BondActionDescription, "Estreat").ToString())
                    If Not objCalendar.ShowDialog() = DialogResult.OK Then
                        Exit Sub
                    Else
                        dteNow = objCalendar.SelectedDate
                    End If
                End Using
                Me.CaseBond.Estreat(dteNow)
            Else
                Me.CaseBond.Forfeit(dteNow)
            End If

        Catch ex As Exception
            Throw
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region
#Region "Motion"
    ''' <summary>
    ''' A bond without a ForfeitDate cannot be motioned. When its current status is the
    ''' ESTREATUREUNPAID status object, the control asks for confirmation and sets the bond aside
    ''' itself. Every other estreated status is passed to the host through MotionBondEvent.
    ''' </summary>
    Private Sub MotionBond()
        Dim msg As New System.Text.StringBuilder
        If Me.CaseBond.ForfeitDate = Nothing Then
            msg.Append("This bond is not in estreature. It cannot be motioned.")
            MessageBox.Show(msg.ToString(), "Cannot Motion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Is compares object references, so this branch is taken only when the bond holds the very
        ' status instance returned by the global lookup.
        If Me.CaseBond.CurrentBondStatus Is CourtGlobals.Globals.BondStatuses.GetByBondStatus("ESTREATUREUNPAID") Then
            msg.Append("Are you sure you want to release this bond?")
            Dim response As DialogResult = MessageBox.Show(msg.ToString(), "Release Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If response = DialogResult.Yes Then
                Me.CaseBond.MotionToSetAside(0)
            End If
        Else
            RaiseEvent MotionBondEvent(Me.CaseBond)
        End If
    End Sub
    ''' <summary>
    ''' Asks for confirmation, raises Override, then raises ReleaseBond with the "Release" action
    ''' only if can is still False afterward. can starts as False.
    ''' </summary>
    Private Sub ReleasePaidAmount()
        Dim msg As New System.Text.StringBuilder
        Dim can As Boolean
        Try

            msg.Append("Are you sure you want to refund this bond?")
            Dim response As DialogResult = MessageBox.Show(msg.ToString(), "Refund Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            ' This parses as (response = DialogResult.Yes) = True, which is the same test as
            ' response = DialogResult.Yes.
            If response = DialogResult.Yes = True Then
                RaiseEvent Override(can, Me.CaseBond.ToBaseItem, "Refund Paid Amount of Estreated Surety Bond")
                If Not can Then
                    ' The flag is set before ReleaseBond is raised, so the host sees the bond as
                    ' releasable even though it is estreated.
                    Me.CaseBond.CanReleaseEstreated = True
                    Me.Cursor = Cursors.WaitCursor
                    RaiseEvent ReleaseBond(Me.CaseBond, CourtGlobals.Globals.BondActions.GetByBondAction("Release"))
                End If
            End If

        Finally
            ' There is no Catch here, so exceptions from the handlers propagate, but the cursor is
            ' still restored.
            Me.Cursor = Cursors.Default
        End Try

    End Sub
#End Region
#Region "Bond Actions"
    ''' <summary>
    ''' Undoing a RELEASE (case-insensitive) on a bond with more than one release asks the host,
    ''' through SelectRelease, which release to undo. If none is chosen, nothing is undone. In every
    ''' other case objSelectRelease stays Nothing when passed to UndoAction.
    ''' </summary>
    Private Sub PerformUndoAction(ByVal bondAction As FENRIZA.Court.Business.cBondAction)
        Dim sResult As System.Text.StringBuilder
        Dim objSelectRelease As FENRIZA.Court.Business.cCaseBondActionTaken = Nothing

        If String.Compare(bondAction.BondAction, "RELEASE", True) = 0 AndAlso Me.CaseBond.ReleaseCount > 1 Then
            RaiseEvent SelectRelease(objSelectRelease, Me.CaseBond)

            If objSelectRelease Is Nothing Then
                Exit Sub
            End If
        End If

        sResult = Me.CaseBond.UndoAction(bondAction, objSelectRelease)
        If sResult.Length > 0 Then
            ' The caption uses the undo description of the action, such as the text shown for
            ' undoing a release, not the action's own description.
            MessageBox.Show(sResult.ToString, String.Format("Cannot Perform {0}", bondAction.UndoBondActionDescription), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    ''' <summary>
    ''' Runs any configured bond action at the database time, or at a date the user picks when the
    ''' action asks for one. Unlike PostBond, cancelling the date dialog does not abort: the action
    ''' still runs with the database time.
    ''' </summary>
    Private Sub PerformAction(ByVal bondAction As FENRIZA.Court.Business.cBondAction)
        Dim sResult As System.Text.StringBuilder
        Dim dteCurrentTime As Date

        ' The comparison is case-insensitive. An issue action is blocked when the bond type
        ' demands an issued date and DateIssued is still unset.
        If bondAction.BondAction.ToLower = "issue" Then
            If Not Me.CaseBond.BondType Is Nothing AndAlso Me.CaseBond.BondType.RequireIssuedDate AndAlso Me.CaseBond.DateIssued = Nothing Then
                MessageBox.Show("Issued Date is required. Cannot complete the " & bondAction.BondAction & " process.", "Cannot Complete Action", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        dteCurrentTime = CourtGlobals.Globals.Database.GetCurrentDateTime

        If bondAction.PromptForActionDate Then
            Using objCalendarForm As New frmShowCalendar(dteCurrentTime, bondAction.BondAction)
                If objCalendarForm.ShowDialog() = DialogResult.OK Then
                    dteCurrentTime = objCalendarForm.SelectedDate
                End If
            End Using
        End If

        ' DoAction reports failure as non-empty text. An empty builder means the action succeeded.
        sResult = Me.CaseBond.DoAction(bondAction, dteCurrentTime)
        If sResult.Length > 0 Then
            MessageBox.Show(sResult.ToString, String.Format("Cannot Perform {0}", bondAction.BondActionDescription), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
#End Region
#Region "Bond Type/Payment Type"
    ''' <summary>
    ''' Builds a lookup list of every payment type, using the ID as the code and the description as
    ''' the text. It preselects the current type when its ID is positive and present, then shows the
    ''' picker. Exactly one selection sets the ID and label. Zero or several selections reset the ID
    ''' to 0 and blank the label; for example, clearing the selection leaves PaymentTypeID at 0.
    ''' </summary>
    Private Sub EditCaseBondPaymentType()
        If ThisPaymentType Is Nothing Then
            Exit Sub
        End If

        Dim objLookups As FENRIZA.Court.Business.cLookups = Nothing
        objLookups = ucProcessAction_Touch.CreateLookups(CourtGlobals.Globals.PaymentTypes.Select(Function(y) y.ToBaseItem).ToList, "PaymentTypeID", "PaymentTypeDescription")
        Dim objLookup As FENRIZA.Court.Business.cLookup = Nothing
        Dim objLookupList As New List(Of FENRIZA.Court.Business.cLookup)

        If Me.ThisPaymentType.PaymentTypeID > 0 Then
            ' Lookup codes are parsed with Convert.ToInt32 to compare them with the numeric
            ' PaymentTypeID.
            If objLookups.FirstOrDefault(Function(x) Convert.ToInt32(x.Code) = Me.ThisPaymentType.PaymentTypeID) IsNot Nothing Then
                objLookupList.Add(objLookups.FirstOrDefault(Function(x) Convert.ToInt32(x.Code) = Me.ThisPaymentType.PaymentTypeID))
            End If
        End If
        objLookupList = ucProcessAction_Touch.PopLookups("Payment Types", objLookups, objLookupList, False, False)

        If objLookupList.Count = 1 Then
            Me.ThisPaymentType.PaymentTypeID = Convert.ToInt32(objLookupList.FirstOrDefault.Code)
            Me.lkbPaymentType.Text = Me.ThisPaymentType.PaymentType.PaymentTypeDescription
        Else
            Me.ThisPaymentType.PaymentTypeID = 0
            Me.lkbPaymentType.Text = Nothing
        End If

        ' The lookups are disposed once the selection has been copied out, so nothing may keep
        ' references to them afterward.
        objLookups.Dispose()
        objLookupList.Clear()

    End Sub
#End Region
    ''' <summary>
    ''' For a non-empty booking number, loads every bond sharing that booking number and copies the
    ''' depositor and defendant party IDs from the first one loaded. When none is found, the current
    ''' party IDs are left as they are.
    ''' </summary>
    Private Sub ImportDefendantAndDepositor()
        Try
            If Me.CaseBond.BookingNumber.Length > 0 Then
                Dim bonds As New FENRIZA.Court.Business.cCaseBonds(Nothing, Nothing)

                bonds.LoadByBookingNumber(Me.CaseBond.BookingNumber)
                If bonds.Count > 0 Then
                    Me.CaseBond.DepositorPartyID = bonds.Items.Item(0).DepositorPartyID
                    Me.CaseBond.DefendantPartyID = bonds.Items.Item(0).DefendantPartyID
                End If

                ' The temporary collection is cleared and disposed after the two IDs are copied.
                bonds.Clear()
                bonds.Dispose()
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Dispatches on the changed property's name, so a renamed property stops matching its case
    ''' here.
    ''' </summary>
    Private Sub HandlePropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles _ClassObject.PropertyChanged
        Try
            Select Case e.PropertyName
                Case "DepositorPartyID"
                    ' The edit and clear buttons appear only for a linked party (ID greater than
                    ' 0). The label always ends up showing the current ID.
                    If Me.CaseBond.DepositorPartyID > 0 Then
                        btnDepositorEditParty.Visible = True
                        btnDepositorClearParty.Visible = True
                    Else
                        btnDepositorEditParty.Visible = False
                        btnDepositorClearParty.Visible = False
                        lblDepositorPartyID.Text = "PartyID: 0"
                    End If
                    lblDepositorPartyID.Text = "PartyID: " & Me.CaseBond.DepositorPartyID.ToString
                Case "DefendantPartyID"
                    If Me.CaseBond.DefendantPartyID > 0 Then
                        btnDefendantEditParty.Visible = True
                        btnDefendantClearParty.Visible = True
                    Else
                        btnDefendantEditParty.Visible = False
                        btnDefendantClearParty.Visible = False
                    End If
                    lblDefendantPartyID.Text = "PartyID: " & Me.CaseBond.DefendantPartyID.ToString

                Case "BookingNumber"
                    ' Changing the booking number pulls the defendant and depositor from an
                    ' existing bond with the same booking number.
                    ImportDefendantAndDepositor()
                Case "CaseChargeID"
                    Me.SetPertinentControls()
                Case "BondStatus"
                    If Not Me.CaseBond Is Nothing AndAlso Not Me.CaseBond.CurrentBondStatus Is Nothing Then
                        ' This relies on enum ordering: any status at or beyond Received locks the
                        ' amount. Nothing here makes the amount editable again.
                        If Me.CaseBond.CurrentBondStatus.EnumBondStatus >= ePCBondStatus.Received Then
                            txtAmount.ReadOnly = True
                        End If
                    End If
                    Me.SetPertinentControls()
                Case "ForfeitDate", "ReleasedDate", "PostDate", "RevokeDate", "SurrenderDate", "JudgmentDate"
                    Me.SetDates()
                Case "NonCase"
                    Me.CaseBond.CheckForUnpostedStatus()
                Case "BondTypeID"
                    If Not Me.CaseBond.BondType Is Nothing Then
                        ' Only an unsaved bond (CaseBondID 0 or less) gets its number reset. A
                        ' type with a sequence number shows "PENDING". Otherwise a Nothing number
                        ' becomes an empty string, so Trim in txtBondNumber_Validating has a value
                        ' to work on.
                        If Me.CaseBond.CaseBondID <= 0 Then
                            If Me.CaseBond.BondType.SequenceNumberID > 0 Then
                                Me.CaseBond.BondNumber = "PENDING"
                            Else
                                If Me.CaseBond.BondNumber Is Nothing OrElse String.IsNullOrEmpty(Me.CaseBond.BondNumber) Then
                                    Me.CaseBond.BondNumber = String.Empty
                                End If
                            End If
                        End If
                        Me.SetPertinentControls()
                        Me.CaseBond.CheckForUnpostedStatus()
                        ' A bond type that does not require a charge link drops any linked charge.
                        If Not Me.CaseBond.BondType.RequireChargeLink Then
                            Me.CaseBond.CaseCharge = Nothing
                        End If
                    End If
            End Select

        Catch ex As Exception
            Throw
        End Try
    End Sub
    Private Sub lkbBondStatus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lkbBondStatus.Click
        Me.EditCaseBondStatus(Nothing)
    End Sub
    Private Sub lkbBondType_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lkbBondType.Click
        Me.EditCaseBondType(Nothing)
    End Sub

    Private Sub lkbPaymentType_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lkbPaymentType.Click
        Me.EditCaseBondPaymentType()
    End Sub
    Private Sub lkbReceiptNumber_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lkbReceiptNumber.Click

    End Sub
    Private Sub btnIssuedDate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnIssuedDate.Click
        Dim objCalendar As frmShowCalendar

        ' The calendar opens on the existing issued date, or on today's local date when none is
        ' set. Only OK changes DateIssued.
        objCalendar = New frmShowCalendar(If(Me.CaseBond.DateIssued = Nothing, Date.Now.Date, Me.CaseBond.DateIssued), "Issued Date")
        Try
            objCalendar.StartPosition = FormStartPosition.CenterScreen
            objCalendar.BackColor = Color.Gainsboro
            If objCalendar.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.CaseBond.DateIssued = objCalendar.SelectedDate
            End If
        Finally
            ' The dialog is disposed whether or not it returned OK.
            objCalendar?.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' There is no commit step. While the calculator is open, each TermChanged writes straight to
    ''' BondAmount, whatever button closes the dialog. The handler is removed afterward so the
    ''' closed pad stops updating the bond.
    ''' </summary>
    Private Sub btnAmount_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAmount.Click
        Using objCalc As New FENRIZA.Court.CourtControls.frmCalculator
            objCalc.StartPosition = FormStartPosition.CenterScreen
            objCalc.NumPad.DisplayMode = FENRIZA.Court.CourtControls.Touch.ucNumberPad.NumberPadDisplayMode.Money
            AddHandler objCalc.NumPad.TermChanged, AddressOf AmountChange
            objCalc.ShowDialog()
            RemoveHandler objCalc.NumPad.TermChanged, AddressOf AmountChange
        End Using
    End Sub
    Private Sub AmountChange(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The sender must be a ucNumberPad, or DirectCast throws. The pad's CourtCosts value is
        ' used as the bond amount.
        Dim numberPad As FENRIZA.Court.CourtControls.Touch.ucNumberPad = DirectCast(sender, FENRIZA.Court.CourtControls.Touch.ucNumberPad)
        Me.CaseBond.BondAmount = numberPad.CourtCosts
    End Sub
    Private Sub btnDefendantSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDefendantSearch.Click
        SearchParty(ePartyType.Defendant)
    End Sub
    Private Sub btnDefendantEditParty_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDefendantEditParty.Click
        EditParty(ePartyType.Defendant)
    End Sub
    Private Sub btnDefendantClearParty_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDefendantClearParty.Click
        ' Clears the defendant, refreshes the defendant fields through UpdateDefendant, and
        ' returns focus to the name box for a new entry.
        With Me.CaseBond
            .Defendant = Nothing
            UpdateDefendant()
            txtDefendantName.Focus()
        End With
    End Sub
    Private Sub btnDepositorSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDepositorSearch.Click
        SearchParty(ePartyType.Depositor)
    End Sub
    Private Sub btnDepositorEditParty_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDepositorEditParty.Click
        EditParty(ePartyType.Depositor)
    End Sub
    Private Sub btnDepositorClearParty_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDepositorClearParty.Click
        With Me.CaseBond
            .Depositor = Nothing
            ' The party code box is cleared here as well, because it belongs to the depositor.
            Me.txtPartyCode.Text = ""
            UpdateDepositor()
            txtDepositorName.Focus()
        End With
    End Sub

    ''' <summary>
    ''' A linked defendant (ID greater than 0) is shared by copying its party ID. A typed-in
    ''' defendant is copied field by field and the depositor ID is zeroed. For example,
    ''' DefendantPartyID 0 with a typed name and address gives a depositor with that same name and
    ''' address and ID 0.
    ''' </summary>
    Private Sub CopyDefendantDataToDepositor()
        With Me.CaseBond
            If .DefendantPartyID > 0 Then
                .DepositorPartyID = .DefendantPartyID
                UpdateDepositor()
            Else
                .DepositorPartyID = 0
                .DepositorAddress1 = .DefendantAddress1
                .DepositorAddress2 = .DefendantAddress2
                .DepositorCity = .DefendantCity
                .DepositorState = .DefendantState
                .DepositorCountry = .DefendantCountry
                .DepositorName = .DefendantName
                .DepositorZip = .DefendantZip
                UpdateDepositor()
            End If
        End With
    End Sub
    Private Sub chkSameAsDefendant_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSameAsDefendant.CheckedChanged
        ' DoSameAsDefendantCheck gates the handler, so setting Checked from code can skip the copy
        ' or clear.
        If Me.DoSameAsDefendantCheck Then
            If chkSameAsDefendant.Checked Then
                If Not Me.CaseBond.Defendant Is Nothing Then
                    ' Depositor is assigned the Defendant object itself before the field copy
                    ' runs.
                    Me.CaseBond.Depositor = Me.CaseBond.Defendant
                End If
                CopyDefendantDataToDepositor()
            Else
                ' Unchecking reuses the clear button's handler, so the depositor and the party
                ' code box are emptied.
                btnDepositorClearParty_Click(btnDepositorClearParty, Nothing)
            End If
        End If
    End Sub

    Private Sub chkNonCase_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNonCase.CheckedChanged
    End Sub

    Private Sub chkBlanket_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBlanket.CheckedChanged

    End Sub

    ''' <summary>
    ''' Calls BeforeBondNumberChanged only when the trimmed text differs from the stored number.
    ''' e.Cancel is never set, so focus can always leave the box.
    ''' </summary>
    Private Sub txtBondNumber_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBondNumber.Validating
        If Me.CaseBond Is Nothing Then Exit Sub
        If Me.CaseBond.BondNumber.Trim <> Me.txtBondNumber.Text.Trim Then
            Me.BeforeBondNumberChanged()
        End If
    End Sub

    ''' <summary>
    ''' Checks the booking number length against the limits of the county whose OBTS code matches
    ''' the settings county code. A missing county only shows a notice and skips the check.
    ''' </summary>
    Private Sub txtBookingNumber_Leave(sender As Object, e As EventArgs) Handles txtBookingNumber.Leave
        Dim objCounty As Business.cCounty
        Dim objErrorText As New System.Text.StringBuilder
        Dim lBookingNumberMaxLength As Integer
        Dim lBookingNumberMinLength As Integer
        objCounty = CourtGlobals.Globals.Counties.GetByOBTSCode(CourtGlobals.Globals.Settings.CountyCode)
        If objCounty Is Nothing Then
            objErrorText.AppendLine(String.Format("Could not find tblSetting OBTS County Code '{0}' in tblCounty.", CourtGlobals.Globals.Settings.CountyCode))
            objErrorText.AppendLine("Booking number could not be validated.")
            MessageBox.Show(objErrorText.ToString(), "Missing County", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Else

            lBookingNumberMaxLength = objCounty.BookingNumberLengthMax
            lBookingNumberMinLength = objCounty.BookingNumberLengthMin

            ' A maximum of 0 turns the length check off, and an empty box always passes. For
            ' example, with min 8 and max 10, "12345" (length 5) gets the range message. When min
            ' equals max, such as 9 and 9, the message asks for exactly 9 characters.
            If lBookingNumberMaxLength > 0 Then
                If Not txtBookingNumber.Text.Trim.Length = 0 AndAlso (txtBookingNumber.Text.Trim.Length < lBookingNumberMinLength OrElse txtBookingNumber.Text.Trim.Length > lBookingNumberMaxLength) Then
                    If lBookingNumberMinLength = lBookingNumberMaxLength Then
                        MessageBox.Show(String.Format("Booking Number must be {0} characters in length", lBookingNumberMinLength), "Invalid Length", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        MessageBox.Show(String.Format("Booking Number must be >= {0} and <= {1} characters in length", lBookingNumberMinLength, lBookingNumberMaxLength), "Invalid Length", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If


                    ' Focus is sent back to the box, but the invalid text is kept and the change
                    ' is not cancelled.
                    txtBookingNumber.Focus()
                End If
            End If
        End If
        objCounty = Nothing

    End Sub

End Class
