' Partial class of the bond user control that handles paying an estreature, importing parties by
' booking number, printing bond reports and keeping the defendant, depositor and insurer panels in
' step with the current CaseBond. Most screen refreshes go through SetPertinentControls, which
' sets the read-only rules and then calls SetDates and UpdateDefendant, UpdateDepositor and
' UpdateInsurer while mbLoading is raised. SearchParty is the only path here that replaces a
' party, and it refreshes the panels itself. Changes made after the bond status reaches
' FilingPending or later need an override dialog first, because these screens compare bond status
' enum values by order.
Imports System.Text
Imports CourtConstants
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting

Partial Public Class ucCaseBond
    Inherits DradaNo.FENRIZABaseSingleUC

    ''' <summary>
    ''' Pays an estreature on the current bond. When the bond type does not save a pending
    ''' transaction, the payment is collected first through a dialog and the call stops if that
    ''' dialog is cancelled. Otherwise no payment data is gathered: the type ID stays 0, the
    ''' reference is empty and the payment is Nothing.
    ''' </summary>
    Public Sub PayEstreature()
        Try
            Dim iPaymentTypeID As Integer = 0
            Dim sReferenceNumber As String = String.Empty
            Dim oPayment As cTransactionPayment = Nothing

            If Not CaseBond.BondType.SavePayEstreatureTransaction Then
                Dim oCases As New List(Of cCase)
                Dim fBondAmountCharged As Decimal = 0D
                ' The payment amount is fixed at BondAmount plus 0, so a 500.00 bond offers
                ' exactly 500.00. The add button is hidden and the amount field is made read-only,
                ' so the user picks only the payment type and reference.
                Using oAdd As New frmAddPayment(CaseBond.BondAmount + fBondAmountCharged, oCases)
                    oAdd.btnAdd.Visible = False
                    oAdd.txtPaymentAmount.ReadOnly = True

                    If oAdd.ShowDialog = DialogResult.OK Then
                        iPaymentTypeID = oAdd.Payment.PaymentTypeID
                        sReferenceNumber = oAdd.Payment.ReferenceNumber
                        oPayment = oAdd.Payment
                    Else
                        Exit Sub
                    End If
                End Using
            End If

            With CaseBond
                Dim oTransaction As cTransaction = .PayEstreature(Globals.PaymentTypes.GetByPaymentTypeID(iPaymentTypeID), sReferenceNumber, oPayment)

                ' This is the immediate-payment path. It needs a collected payment with a positive
                ' type ID. If the dialog returned OK with type ID 0, control falls to the
                ' pending-transaction message below.
                If Not CaseBond.BondType.SavePayEstreatureTransaction AndAlso iPaymentTypeID > 0 Then

                    If oTransaction.eStatus = eTransactionStatus.Fail Then
                        MessageBox.Show(oTransaction.Comment, "Failed Payment", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        Me.Cursor = Cursors.WaitCursor
                        If oTransaction IsNot Nothing Then

                            Me.Cursor = Cursors.Default
                            ' The receipt uses the query keyed "Receipt", fed with the one
                            ' transaction converted to a base item, and is printed with the bond's
                            ' parent case only if the user answers Yes.
                            Dim oQuery As cQuery = Globals.Queries.GetQueryByKey("Receipt")

                            Dim oBaseItems As New List(Of FENRIZABaseClassItem)
                            oBaseItems.Add(oTransaction.ToBaseItem)

                            If MessageBox.Show("Print Receipt?", "Print Receipt?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                                Printing.Print(oQuery, oBaseItems.ToArray, CaseBond.ParentCase, Nothing, Nothing, "", 1, True, False, False, Nothing)
                            End If
                        End If
                    End If
                Else
                    Dim oBuilder As New StringBuilder
                    oBuilder.AppendLine("A pending transaction has been created for this bond")
                    oBuilder.AppendLine("When the transaction is cashiered, this bond's status will change appropriately.")

                    MessageBox.Show(oBuilder.ToString, "Pending Transaction Created", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End With
        Catch ex As Exception
            ' Rethrows the original exception to the caller, keeping its stack trace. The Finally
            ' block still restores the cursor.
            Throw
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Copies the depositor and defendant party IDs from the first bond loaded for this bond's
    ''' booking number. If the booking number is empty nothing happens, and if no bond matches, this
    ''' bond's IDs stay as they were. Any exception is shown to the user rather than raised.
    ''' </summary>
    Private Sub ImportDefendantAndDepositor()
        'If the passed-in Key (Booking Number is Set up...will find all the cases that have this booking information
        'and update this Bond's Defendant and depositor PArtyIDID's to the first one in the collection
        Try

            If CaseBond.BookingNumber.Length > 0 Then

                Dim oBonds As New cCaseBonds(Nothing, Nothing)
                oBonds.LoadByBookingNumber(CaseBond.BookingNumber)

                'Load the First Case Bond...use its Defendant and Depositor PartyID's to update this bond
                If oBonds.Count > 0 Then
                    CaseBond.DepositorPartyID = oBonds.Items(0).DepositorPartyID
                    CaseBond.DefendantPartyID = oBonds.Items(0).DefendantPartyID

                End If

                ' The temporary collection is emptied and disposed whether or not a match was
                ' found.
                oBonds.Clear()
                oBonds.Dispose()
            End If

        Catch ex As Exception
            ShowError(ex, "")

        End Try
    End Sub

    ''' <summary>
    ''' Prints the report whose query ID is given, using the bond as the single base item and its
    ''' parent case only when CaseID is positive. Word-based queries are handed to
    ''' frmWordForm.HandleWordQuery. The rest of this method, including event scheduling, docket
    ''' lookup and printing, runs only when that call returns False.
    ''' </summary>
    Public Sub PrintReport(ByVal piQueryID As Integer)
        If CaseBond Is Nothing Then
            MessageBox.Show("Please select a bond before printing.", "No Bond Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim oBaseItems As New List(Of FENRIZABaseClassItem)
        oBaseItems.Add(CaseBond.ToBaseItem)

        Dim oCase As cCase = Nothing
        If CaseBond.CaseID > 0 Then oCase = CaseBond.ParentCase

        Dim oDocket As cCaseDocket = Nothing

        Dim oQuery As cQuery = Globals.Queries(piQueryID)
        If oQuery IsNot Nothing Then
            If Not frmWordForm.HandleWordQuery(oQuery, oBaseItems.ToArray, oCase, Nothing) Then
                ' The key match ignores case, so "BondIssued" and "BONDISSUED" both qualify.
                ' Scheduling is offered only once per bond: a nonzero CaseEventID skips the prompt
                ' on later prints.
                If oQuery.QueryKey.ToLower = "bondissued" _
                AndAlso CaseBond.BondType IsNot Nothing _
                AndAlso CaseBond.BondType.RequireCourtEvent _
                AndAlso CaseBond.CaseEventID = 0 Then

                    'The current bond's BondType is bound to a CourtEvent...Ask user what event to schedule for this case
                    Dim oNewEvent As New cEvent(Globals.Database, Globals)
                    ' Starts the new event at the database's current date and time rather than the
                    ' workstation clock.
                    oNewEvent.StartDateTime = Globals.Database.GetCurrentDateTime()   'Initialize DateTime
                    Using oNextEvent As New frmNextEvent2(oNewEvent)
                        'The Bond's BondType is bound to a court Event...prompt user for what event to schedule
                        oNextEvent.CaseToScheduleEventFor = oCase
                        oNextEvent.DisplayMode = frmNextEvent2.eDisplayMode.SelectSingleEvent
                        Dim oNewCaseEvent As cCaseEvent = Nothing
                        If oNextEvent.ShowDialog() = DialogResult.OK Then
                            'Schedule the event
                            For Each oEvent As cEvent In oNextEvent.SelectedEvents
                                ' Events with a non-positive ID are skipped. Each scheduled event
                                ' overwrites CaseEventID, so if several came back the last one
                                ' wins, although the dialog runs in single-event mode.
                                If oEvent.EventID > 0 Then
                                    ' A bond with no case gets its case event on its own, with
                                    ' CaseID -1, as the bond screen schedules it.
                                    If oCase Is Nothing Then
                                        oNewCaseEvent = New cCaseEvent(Globals.Database, Globals) With {.CaseID = -1, .EventID = oEvent.EventID}
                                        oNewCaseEvent.Save()
                                    Else
                                        oNewCaseEvent = oCase.ScheduleCaseEvent(oEvent)
                                    End If
                                    If oNewCaseEvent IsNot Nothing Then
                                        CaseBond.CaseEventID = oNewCaseEvent.CaseEventID
                                    End If
                                End If
                            Next

                        End If
                    End Using
                End If


                ' Looking up an auto docket needs a case, so bonds printed without a case print
                ' with a Nothing docket.
                If oCase IsNot Nothing Then
                    oDocket = oCase.CaseDockets.FindAutoDocket(CaseBond.ToBaseItem, oQuery.QueryKey)
                End If

                Printing.Print(oQuery, oBaseItems.ToArray, oCase, Nothing, oDocket, "", 1, True, False, False, Nothing)

                oCase = Nothing
                oBaseItems.Clear()
                oBaseItems = Nothing
                oQuery = Nothing
                oDocket = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills each date label from the bond, leaving it blank when there is no bond or the date
    ''' equals Nothing. For a Date, Nothing is the type's default value, 1/1/0001, which serves here
    ''' as "not set".
    ''' </summary>
    Private Sub SetDates()
        If CaseBond IsNot Nothing AndAlso CaseBond.ForfeitDate <> Nothing Then
            lblForfeitDate.Text = CaseBond.ForfeitDate.ToShortDateString
        Else
            lblForfeitDate.Text = ""
        End If

        'Release Start
        If CaseBond IsNot Nothing AndAlso CaseBond.ReleasedDate <> Nothing Then
            lblReleasedDate.Text = CaseBond.ReleasedDate.ToShortDateString
        Else
            lblReleasedDate.Text = ""
        End If

        'Post Start
        If CaseBond IsNot Nothing AndAlso CaseBond.PostDate <> Nothing Then
            lblPostDate.Text = CaseBond.PostDate.ToShortDateString
        Else
            lblPostDate.Text = ""
        End If

        'Revoke date
        If CaseBond IsNot Nothing AndAlso CaseBond.RevokeDate <> Nothing Then
            lblRevokeDate.Text = CaseBond.RevokeDate.ToShortDateString
        Else
            lblRevokeDate.Text = ""
        End If

        'Surrender date
        If CaseBond IsNot Nothing AndAlso CaseBond.SurrenderDate <> Nothing Then
            lblSurrenderDate.Text = CaseBond.SurrenderDate.ToShortDateString
        Else
            lblSurrenderDate.Text = ""
        End If

        'Judgment Date
        If CaseBond IsNot Nothing AndAlso CaseBond.JudgmentDate <> Nothing Then
            lblJudgmentDate.Text = CaseBond.JudgmentDate.ToShortDateString
        Else
            lblJudgmentDate.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick a defendant, depositor or insurer for the bond. Once the bond status is
    ''' FilingPending or later, a depositor or insurer change needs an override before the search
    ''' opens, and cancelling it exits with nothing changed. A defendant change asks for its
    ''' override only after a party has been chosen. Exceptions are shown to the user.
    ''' </summary>
    Private Sub SearchParty(ByVal pePartyType As ePartyType)
        Try

            'IF BOND IS POSTED AND EDIT DEPOSITOR OR BONDING COMPANY, THEN NEED OVERRIDE
            If CaseBond.CurrentBondStatus.EnumBondStatus >= eBondStatus.FilingPending Then

                If pePartyType = ePartyType.Depositor Then
                    Using oOverride As New frmOverride(CaseBond.ToBaseItem, "Change Bond Depositor after bond is posted")
                        If oOverride.ShowDialog <> DialogResult.OK Then Exit Sub
                    End Using
                End If

                If pePartyType = ePartyType.Insurer Then

                    Using oOverride As New frmOverride(CaseBond.ToBaseItem, "Change Bond Insurer after bond is posted")
                        If oOverride.ShowDialog <> DialogResult.OK Then Exit Sub
                    End Using
                End If
            End If

            Using oFind As New frmSearchParty()
                oFind.StartPosition = FormStartPosition.CenterParent

                ' Narrows the party search by type code. The defendant search is open to any
                ' party. The depositor search is limited to "BD" only for surety-behaving bonds
                ' whose type requires depositor info to post. The insurer search is always limited
                ' to "BI".
                Select Case pePartyType
                    Case ePartyType.Defendant
                        oFind.PartyTypeCode = String.Empty

                    Case ePartyType.Depositor
                        If CaseBond.SuretyBondBehavior AndAlso CaseBond.BondType.RequireDepositorInfoToPost Then
                            oFind.PartyTypeCode = "BD"
                        Else
                            oFind.PartyTypeCode = String.Empty
                        End If

                    Case ePartyType.Insurer
                        oFind.PartyTypeCode = "BI"
                End Select
                If oFind.ShowDialog() = DialogResult.OK Then
                    Select Case pePartyType
                        Case ePartyType.Defendant
                            'If bond is posted and user choose to change defendant...need override
                            'IF BOND IS POSTED AND EDIT DEPOSITOR OR BONDING COMPANY, THEN NEED OVERRIDE
                            If CaseBond.CurrentBondStatus.EnumBondStatus >= eBondStatus.FilingPending Then
                                Using oOverride As New frmOverride(CaseBond.ToBaseItem, "Change defendant " & If(SameAsDefendantCheckBox.Checked, "and depositor ", "") & "after post.")
                                    ' Exit Select leaves the defendant unchanged when the override
                                    ' is refused. The search dialog is still disposed normally.
                                    If oOverride.ShowDialog <> DialogResult.OK Then Exit Select
                                End Using
                            End If

                            CaseBond.Defendant = oFind.Party
                            SetPertinentControls()

                            ' With the same-as-defendant box checked, the newly chosen defendant
                            ' is also copied into the depositor fields.
                            If SameAsDefendantCheckBox.Checked Then
                                CopyDefendantDataToDepositor()
                            End If

                        Case ePartyType.Depositor

                            'Clear any Depositor stuff if we are setting Depositor
                            btnClear_Click(btnClearDepositor, Nothing)

                            ' The depositor fields are cleared before the new party is assigned so
                            ' values from the previous depositor do not linger. The chosen party's
                            ' preferred insurer is then offered to the bond.
                            CaseBond.Depositor = oFind.Party
                            txtPartyCode.Text = CaseBond.Depositor.PartyCode

                            SetPertinentControls()

                            LinkBondDepositorToBondInsurer(oFind.Party.BondInsurancePartyID)

                        Case ePartyType.Insurer
                            CaseBond.Insurer = oFind.Party
                            txtInsurer.Text = Insurer.DisplayName
                            SetControlsText(txtInsurerAddress, Insurer.CurrentAddress)
                            If Not IsNothing(CaseBond.Depositor) Then
                                ' The depositor is reloaded from the database by PartyID so its
                                ' current BondInsurancePartyID is compared with the insurer just
                                ' chosen. A mismatch prompts the user to switch to the preferred
                                ' insurer.
                                Dim oDepositorParty As New cParty(Database, Globals)
                                oDepositorParty.Load(CaseBond.Depositor.PartyID)
                                LinkBondDepositorToBondInsurer(oDepositorParty.BondInsurancePartyID)
                            End If
                    End Select
                End If
            End Using

        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Puts the given party on the bond as its insurer and shows its code, display name and current
    ''' address.
    ''' </summary>
    Private Sub SetBondInsurer(ByVal tParty As cParty)
        CaseBond.InsurancePartyID = tParty.PartyID
        txtInsurerPartyCode.Text = tParty.PartyCode
        txtInsurer.Text = tParty.DisplayName
        SetControlsText(txtInsurerAddress, tParty.CurrentAddress)
    End Sub

    ''' <summary>
    ''' Applies the depositor's preferred insurer. Nothing happens when the ID is zero or negative.
    ''' A bond with no insurer takes the preferred one silently. For example, with insurer 0 and
    ''' preferred 57, the bond becomes 57 and the comparison below finds no difference. With insurer
    ''' 12 and preferred 57, the user is asked whether to switch.
    ''' </summary>
    Private Sub LinkBondDepositorToBondInsurer(ByVal BondInsurancePartyID As Integer)
        If BondInsurancePartyID > 0 Then
            'Check Preferred Bond Insurance
            Using oBondInsurer As New cParty(Database, Globals)
                oBondInsurer.Load(BondInsurancePartyID)
                If CaseBond.InsurancePartyID = 0 Then
                    'put in the insuranceparty Id for the Bonding Co. in the caseBond
                    SetBondInsurer(oBondInsurer)
                End If

                If CaseBond.InsurancePartyID <> BondInsurancePartyID Then
                    'opens Message Box for the user to select the Preferred Bond Insurer for the bond, if they want to use it.
                    Dim sMessage As New StringBuilder
                    sMessage.AppendFormat("{0}-{1} was setup to use preferred insurer {2}-{3}", txtPartyCode.Text, txtDepName.Text, oBondInsurer.PartyCode, oBondInsurer.DisplayName)
                    sMessage.AppendLine(Environment.NewLine)
                    sMessage.AppendLine("Do you want to use the preferred bond insurer?")
                    If MessageBox.Show(sMessage.ToString, "Informational", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
                        SetBondInsurer(oBondInsurer)
                    End If
                End If
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Shows a value's ToString text in a control, or an empty string when the value is Nothing.
    ''' </summary>
    Private Sub SetControlsText(ByVal ctl As Control, ByVal source As Object)
        If Not IsNothing(source) Then
            ctl.Text = source.ToString()
        Else
            ctl.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides every direct child of the bond-info group and the defendant, depositor and
    ''' insurance groups as one unit.
    ''' </summary>
    Private Sub SetControlsVisible(ByVal pbValue As Boolean)

        For Each oControl As Control In ugbBondInfo.Controls
            oControl.Visible = pbValue
        Next
        ugbDefendant.Visible = pbValue
        ugbDepositor.Visible = pbValue
        ugbInsuranceInfo.Visible = pbValue
    End Sub

    ''' <summary>
    ''' Decides which bond identity fields can be edited. Nothing changes when there is no bond or
    ''' no current status. At FilingPending or later, the number, amount, booking number, issue date
    ''' and type are all locked.
    ''' </summary>
    Public Overloads Sub SetReadOnlyAndUnEnabledControls()

        If Not CaseBond Is Nothing AndAlso Not CaseBond.CurrentBondStatus Is Nothing Then

            'BOND IS POSTED:READONLY the BOND NUMBER, AMOUNT AND BOOKING NUMBER
            'BECAUSE IF BOND [NUMBER OR AMOUNT] charged over THEN BOND STATUS GOES BACK TO "NEW BOND NOT POSTED"
            If CaseBond.CurrentBondStatus.EnumBondStatus >= eBondStatus.FilingPending Then

                txtBondNumber.ReadOnly = True
                txtBondAmount.ReadOnly = True
                txtBookingNumber.ReadOnly = True
                pdbDateIssued.ReadOnly = True
                ttbBondType.ReadOnly = True
            Else
                'IF TO CA MODE OR BOND IS NOT POSTED OR NEW BOND ADDED SUCCESSFULLY THEN SET THESE CONTROLS AS EDITABLE AS IT IS.
                'OR If the CaseBond is an new unsaved bond the allow fields to be edited as normal

                'IF CURRENT BOND IS NOT SAVED YET AND BOND STATUS IS NOT BUSY POSTED THEN SET THE BOND INFO PROPERTIES AS IT IS.

                If CaseBond.NewBond OrElse CaseBond.CurrentBondStatus.EnumBondStatus <= eBondStatus.NewBondNotPosted OrElse CaseBond.BondNumberSiblingCount(False) = 0 AndAlso Not ParentBondManagement Is Nothing AndAlso Not ParentBondManagement.NewBondsContainsBondNumber(CaseBond.BondNumber) Then

                    ' A bond type with a sequence number ID above zero supplies the bond number,
                    ' so the number is locked even while the other fields follow the control's
                    ' ReadOnly setting.
                    If CaseBond.BondType IsNot Nothing AndAlso CaseBond.BondType.SequenceNumberID > 0 Then
                        txtBondNumber.ReadOnly = True
                    Else
                        txtBondNumber.ReadOnly = [ReadOnly]
                    End If

                    txtBondAmount.ReadOnly = [ReadOnly]
                    txtBookingNumber.ReadOnly = [ReadOnly]
                    pdbDateIssued.ReadOnly = [ReadOnly]
                    ttbBondType.ReadOnly = [ReadOnly]
                Else
                    'BOND IS POSTED:READONLY the BOND NUMBER, AMOUNT AND BOOKING NUMBER
                    'BECAUSE IF BOND [NUMBER OR AMOUNT] CHANGES THEN BOND STATUS GOES BACK TO "NEW BOND NOT POSTED"
                    txtBondNumber.ReadOnly = True
                    ' In this remaining case only the amount still follows the control's ReadOnly
                    ' setting. The number, type, booking number and issue date are locked.
                    txtBondAmount.ReadOnly = [ReadOnly]
                    ttbBondType.ReadOnly = True
                    txtBookingNumber.ReadOnly = True
                    pdbDateIssued.ReadOnly = True
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Refreshes the whole control from CaseBond. mbLoading stays raised during the refresh and is
    ''' cleared in Finally even if a step throws. InitializeOriginalCaseControls runs after the flag
    ''' is cleared.
    ''' </summary>
    Public Overloads Sub SetPertinentControls()
        Try
            mbLoading = True

            If CaseBond IsNot Nothing Then

                If CaseBond.BondType IsNot Nothing _
                AndAlso CaseBond.BondType.PaymentType(CaseBond) IsNot Nothing Then
                    ThisPaymentType.PaymentTypeID = CaseBond.BondType.PaymentType(CaseBond).PaymentTypeID
                End If

                ' Read-only rules are applied before the bond-type-driven display settings that
                ' follow.
                SetReadOnlyAndUnEnabledControls()  'Force this because BondType.Enabled would Override it

                If CaseBond.BondType IsNot Nothing Then

                    ugbBondInfo.Text = String.Format("{0}", CaseBond.BondType.Description)

                    If CaseBond.CaseCharge IsNot Nothing Then
                        lblCharge.Text = CaseBond.CaseCharge.SummaryTextWithCount
                        lblCharge.Refresh()
                    Else
                        lblCharge.Text = "Charge Not Assigned"
                        lblCharge.Refresh()
                    End If

                    If Not CaseBond.BondType.ShowInsuranceInfo Then
                        ugbInsuranceInfo.Visible = False
                    Else
                        ugbInsuranceInfo.Visible = True
                    End If

                    ' When a bond type is present, this overwrites the payment type ID set above
                    ' with the one stored on the bond. The payment type controls and the
                    ' pay-estreature tool are then hidden.
                    ThisPaymentType.PaymentTypeID = CaseBond.PaymentTypeID
                    lblPaymentType.Visible = False
                    ttbPaymentTypeID.Visible = False

                    utmMain.Tools("btnPayEstreature").SharedProps.Visible = False

                    ' Is compares object identity, so the pending label appears only when the
                    ' current status is the same instance returned for "ESTREATUREUNPAID". The
                    ' bond type must also save pending transactions and ForfeitTransactionID must
                    ' be positive.
                    If (CaseBond.CurrentBondStatus Is Globals.BondStatuses.GetByBondStatus("ESTREATUREUNPAID")) _
                    AndAlso CaseBond.BondType.SavePayEstreatureTransaction AndAlso CaseBond.ForfeitTransactionID > 0 Then

                        lblPendingPayEstreatureTrans.Text = String.Format("Pending Pay Estreature Transaction: {0}", CaseBond.ForfeitTransactionID)
                    Else
                        lblPendingPayEstreatureTrans.Text = String.Empty
                    End If


                    ' The dates and the three party panels refresh only when the bond has a type.
                    ' Without one they keep whatever they showed before.
                    SetDates()
                    UpdateDefendant()
                    UpdateDepositor()
                    UpdateInsurer()
                    LoadChecks(False)
                End If

                ' The non-case check box is hidden once a charge is assigned or when the control
                ' runs in the InCase mode of bond management.
                If CaseBond.CaseChargeID > 0 Then
                    'Don't allow non-Interest chekced if chargeID is set
                    chkNonCase.Visible = False
                ElseIf Mode = ucBondManagement.eMode.InCase Then
                    chkNonCase.Visible = False
                Else
                    chkNonCase.Visible = True
                End If

            End If
        Finally
            mbLoading = False
        End Try

        InitializeOriginalCaseControls()


    End Sub

    ''' <summary>
    ''' Fills the defendant panel. The panel is turned off when there is no defendant or when the
    ''' bond type does not require defendant info to post, and in that case the label reads
    ''' "PartyID: 0" while the clear button stays visible. Exceptions are rethrown to the caller.
    ''' </summary>
    Private Sub UpdateDefendant()
        Try

            If CaseBond Is Nothing Then Exit Sub

            If CaseBond.Defendant Is Nothing OrElse (BondType IsNot Nothing AndAlso Not BondType.RequireDefendantInfoToPost) Then
                SetPartyControls(ePartyType.Defendant, False)
                lblDefPartyID.Text = "PartyID: 0"
                btnEditDefendant.Visible = False
                btnClearDefendant.Visible = True
            Else
                lblDefPartyID.Text = "PartyID: " + CaseBond.Defendant.PartyID.ToString

                ' The name comes from a fresh load by DefendantPartyID, while the label above
                ' shows the PartyID of the Defendant object already on the bond.
                Dim oDefendantParty As New cParty(Database, Globals)
                oDefendantParty.Load(CaseBond.DefendantPartyID)

                If CaseBond.Defendant Is Nothing Then
                    CaseBond.Defendant = oDefendantParty
                End If

                txtDefName.Text = oDefendantParty.DisplayName

                ' Address boxes are filled from the party's address only when the bond has no
                ' stored first address line. The address is used only when
                ' PartyAddressIDForDEP_DEF returns a positive ID.
                If CaseBond.DefendantAddress1.Trim.Length = 0 Then
                    'Try to load addr
                    Dim iPartyAddressID As Integer = CaseBond.PartyAddressIDForDEP_DEF(oDefendantParty.PartyID)
                    If iPartyAddressID > 0 Then
                        Using oPartyAddress As New cPartyAddress(Database, Globals)
                            oPartyAddress.Load(iPartyAddressID)

                            With oPartyAddress
                                txtDefAddress1.Text = .Address1
                                txtDefAddress2.Text = .Address2
                                txtDefCity.Text = .City
                                txtDefState.Text = .State
                                txtDefZip.Text = .Zip
                                txtDefCountry.Text = .Country
                            End With

                        End Using
                    End If
                End If

                btnClearDefendant.Visible = True
                btnEditDefendant.Visible = True
                SetPartyControls(ePartyType.Defendant, True)
            End If
            lblDefPartyID.Refresh()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Fills the depositor panel the same way the defendant panel is filled. With no depositor, the
    ''' panel is turned off, the label reads "PartyID: 0", the party code is cleared and the edit
    ''' button is hidden.
    ''' </summary>
    Private Sub UpdateDepositor()
        If Not CaseBond Is Nothing Then

            If CaseBond.Depositor IsNot Nothing Then
                lblDepPartyID.Text = "PartyID: " + CaseBond.Depositor.PartyID.ToString

                Dim oParty As New cParty(Database, Globals)
                oParty.Load(CaseBond.DepositorPartyID)

                If CaseBond.Depositor Is Nothing Then
                    CaseBond.Depositor = oParty
                End If

                txtDepName.Text = oParty.DisplayName
                txtPartyCode.Text = oParty.PartyCode

                ' A stored first address line on the bond takes priority. Only when it is blank is
                ' the party's address looked up by the same PartyAddressIDForDEP_DEF helper used
                ' for the defendant.
                If CaseBond.DepositorAddress1.Trim.Length = 0 Then
                    'Try to load addr
                    Dim bondPartyAddressID As Integer = CaseBond.PartyAddressIDForDEP_DEF(oParty.PartyID)
                    If bondPartyAddressID > 0 Then
                        Using oPartyAddress As New cPartyAddress(Database, Globals)
                            oPartyAddress.Load(bondPartyAddressID)

                            With oPartyAddress
                                txtDepAddr1.Text = .Address1
                                txtDepAddr2.Text = .Address2
                                txtDepCity.Text = .City
                                txtDepState.Text = .State
                                txtDepZip.Text = .Zip
                                txtDepCountry.Text = .Country
                            End With
                        End Using
                    End If
                End If

                btnEditDepositor.Visible = True
                SetPartyControls(ePartyType.Depositor, True)
            Else
                SetPartyControls(ePartyType.Depositor, False)
                lblDepPartyID.Text = "PartyID: 0"
                txtPartyCode.Text = ""
                btnEditDepositor.Visible = False
            End If
            lblDepPartyID.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Shows the insurance group only when the bond type asks for it, and fills or clears the
    ''' insurer name, code and address. The second argument to SetPartyControls is True exactly when
    ''' the status is FilingPending or later, and it is skipped when there is no status. The insurer
    ''' name box is always read-only, so the insurer changes only through the search.
    ''' </summary>
    Private Sub UpdateInsurer()
        If Not CaseBond Is Nothing Then

            If Not CaseBond.BondType Is Nothing Then
                ugbInsuranceInfo.Visible = CaseBond.BondType.ShowInsuranceInfo
            Else
                ugbInsuranceInfo.Visible = False
            End If

            If Not CaseBond.Insurer Is Nothing Then
                txtInsurer.Text = CaseBond.Insurer.DisplayName
                txtInsurerPartyCode.Text = CaseBond.Insurer.PartyCode
                SetControlsText(txtInsurerAddress, CaseBond.Insurer.CurrentAddress)


            Else 'Clear controls
                txtInsurer.Text = String.Empty
                txtInsurerPartyCode.Text = String.Empty
                txtInsurerAddress.Text = String.Empty

            End If

            If CaseBond.CurrentBondStatus IsNot Nothing Then
                SetPartyControls(ePartyType.Insurer, CaseBond.CurrentBondStatus.EnumBondStatus >= eBondStatus.FilingPending)
            End If
            txtInsurer.ReadOnly = True
        End If
    End Sub
End Class
