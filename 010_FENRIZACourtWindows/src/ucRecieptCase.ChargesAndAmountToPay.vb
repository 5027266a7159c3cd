' Builds and runs the fee-by-fee section of a cashier case receipt. LoadCaseCharges rebuilds one
' row control per case fee from the financial summary (plus a victim row where restitution
' applies), sizes the control from the summed row heights, then hands off to ToggleExpandCollapse,
' which uses that stored height to expand or collapse the split container. UpdateAmountPaid checks
' the typed amount against the total outstanding and pushes it into the financial object; the
' Enter key, focus loss and clearing allocations all run it. Shared state ties these together:
' mbLoading keeps user-driven handlers quiet during a rebuild, _open and _spOriginalDistance drive
' sizing, and DisposeMyStuff detaches handlers and disposes the flash timers at teardown.
Imports System.ComponentModel
Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo
Imports FENRIZA.SharedRemoting
Imports FENRIZALib.Conversion

Partial Public Class ucRecieptCase
    Inherits FENRIZAUserControl


#Region "Member variables"

    'Outside events

#End Region

#Region "Controls"

#End Region

#Region "Private properties"

#End Region

    ''' <summary>
    ''' Offers to print the clearance form once per case; it returns early in silent mode or when
    ''' the case already records the form as printed.
    ''' </summary>
    Private Sub _case_D6Cleared(ByVal sender As Object, ByVal e As EventArgs) Handles _Case.D6Cleared
        If Not IsDisposed AndAlso Not Disposing Then
            Try
                If _Silent Then Exit Sub

                If _Case.D6ClearanceFormPrinted Then
                    Exit Sub
                End If

                Dim clearanceType As String = "D6"
                ' The clearance label shown in the prompt comes from the muni-system switch or,
                ' otherwise, from the configured clearance type.
                If Globals.Settings.MuniSystem Then
                    clearanceType = "DL"
                Else
                    clearanceType = Globals.Settings.ClearanceFormClearanceType
                End If

                If MessageBox.Show("Do you want to print the " & clearanceType & " clearance form?", "Print " & clearanceType & " Clearance", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' The special-use code is looked up by description; a result of zero or less
                    ' leaves lQuery as Nothing, so nothing prints.
                    Dim lSpecialUseID As Short = CInt16FromObj(Globals.Lookups.GetCodeFromDescription("D6Clearance", "QuerySpecialUseCodes"))
                    Dim lQuery As cQuery = Nothing
                    If lSpecialUseID > 0 Then lQuery = Globals.Queries.GetByCourtTypeSpecialUseCode(_Case.CourtTypeID, lSpecialUseID)
                    If lQuery IsNot Nothing Then
                        Dim ItemsBeingPrinted As New List(Of FENRIZABaseClassItem)
                        ItemsBeingPrinted.Add(_Case.ToBaseItem)
                        Printing.Print(lQuery, ItemsBeingPrinted.ToArray, _Case)

                        ' Clears the field values entered for this print so they are not kept on
                        ' the query object for its next use.
                        lQuery.PreserveUserEnteredValues = False
                        lQuery.ClearQueryFieldValues(False)
                        lQuery = Nothing
                    End If
                    ' Set on any Yes answer, even when no query was found, so the prompt is not
                    ' raised again for this case.
                    _Case.D6ClearanceFormPrinted = True
                End If
            Catch ex As Exception
                ShowError(ex)
            Finally
                ' Runs on success and on error, so a wait cursor left by printing is always
                ' cleared.
                Application.UseWaitCursor() = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Only a change to SentToCollectionDate refreshes the collection label; other property changes
    ''' are ignored here.
    ''' </summary>
    Private Sub _Case_PropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs) Handles _Case.PropertyChanged
        If Not IsDisposed AndAlso Not Disposing Then
            Select Case e.PropertyName
                Case "SentToCollectionDate"
                    SetTextOnlblCollection()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Draws a separator along the header's bottom edge, two pixels up, from the remove button to
    ''' four pixels past the balance column's width.
    ''' </summary>
    Private Sub ucRecieptCase_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlHeader.Paint
        If Not IsDisposed AndAlso Not Disposing Then
            Dim startPoint As New Point(btnRemoveCase.Location.X, pnlHeader.Height - 2)
            Dim endpoint As New Point(Label4.Location.X + lblColBalance.Width + 4, pnlHeader.Height - 2)

            Dim g As Graphics = e.Graphics
                g.DrawLine(Pens.Black, startPoint, endpoint)
        End If
    End Sub

    Private Sub ucRecieptCase_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        If Not IsDisposed AndAlso Not Disposing Then
            ' Passing True also invalidates child controls, so both painted separator lines are
            ' redrawn at the new size.
            Me.Invalidate(True)
        End If
    End Sub

    ''' <summary>
    ''' Draws a rule four pixels above the totals row, running from the total label to just past the
    ''' allocate label.
    ''' </summary>
    Private Sub SplitContainer1_Panel2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles spContainer.Paint
        If Not IsDisposed AndAlso Not Disposing Then
            Dim g As Graphics = e.Graphics
                Dim startPoint As New Point(lblTotal.Location.X, lblOutstanding.Location.Y - 4)
                Dim endpoint As New Point(lblAllocate.Location.X + lblAllocate.Width + 4, lblOutstanding.Location.Y - 4)

                g.DrawLine(Pens.Black, startPoint, endpoint)
        End If
    End Sub

    ''' <summary>
    ''' Releases the case references, detaches event handlers, clears the fee rows and disposes
    ''' every flash timer.
    ''' </summary>
    Private Sub DisposeMyStuff()
        Me._Case = Nothing
        Me._CaseMasterFinancial = Nothing

        RemoveHandler HideTrafficSchoolCheckBox, AddressOf HideTSCheckBox

        RemoveHandler UnHideTrafficSchoolCheckBox, AddressOf UnhideTSCheckBox

        ' cCaseFee is named by type here, so this handler is attached to an event on the type
        ' itself; detaching it stops that event from keeping this control reachable.
        RemoveHandler cCaseFee.CaseFeeDoneChanging, AddressOf HandleCaseFeeChanged

        ' Clears out any case receipt items in the 1st panel.
        ClearCaseReciptItems()

        ' Each timer is stopped, disposed and set to Nothing; the Nothing checks make a second
        ' call do nothing for timers already released.
        If APFlashTimer IsNot Nothing Then
            APFlashTimer.Stop()
            APFlashTimer.Enabled = False
            APFlashTimer.Dispose()
            APFlashTimer = Nothing
        End If

        If EventFlashTimer IsNot Nothing Then
            EventFlashTimer.Stop()
            EventFlashTimer.Enabled = False
            EventFlashTimer.Dispose()
            EventFlashTimer = Nothing
        End If

        If ColFlashTimer IsNot Nothing Then
            ColFlashTimer.Stop()
            ColFlashTimer.Enabled = False
            ColFlashTimer.Dispose()
            ColFlashTimer = Nothing
        End If

        If ALFlashTimer IsNot Nothing Then
            ALFlashTimer.Stop()
            ALFlashTimer.Enabled = False
            ALFlashTimer.Dispose()
            ALFlashTimer = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Fee rows are gathered into a separate list first because a Controls collection cannot be
    ''' changed while it is being enumerated.
    ''' </summary>
    Private Sub ClearCaseReciptItems()
        If Not IsDisposed Then
            ' Create a list to hold the controls to be removed
            Dim toBeRemoved As New List(Of Control)

            ' delete the ucCaseReceiptItems from the first panel.
            For Each ctrl As Control In pnlItems.Controls
                ' Collect all the ucCaseReceiptItems
                If TypeOf (ctrl) Is ucCaseReceiptItem Then
                    toBeRemoved.Add(ctrl)
                    ' Dispose the ucCaseReceiptItems.
                    CType(ctrl, ucCaseReceiptItem).Dispose()
                ElseIf TypeOf (ctrl) Is ucCaseReceiptItemVict Then
                    CType(ctrl, ucCaseReceiptItemVict).Dispose()
                    toBeRemoved.Add(ctrl)
                End If
            Next
            ' Remove all the collected controls from the parent panel
            For Each ctrl As Control In toBeRemoved
                ctrl.Tag = Nothing
                spContainer.Panel1.Controls.Remove(ctrl)
            Next
            ' Clean up
            toBeRemoved.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Reloads the case alerts and counts only the active ones before repainting; layout is resumed
    ''' in Finally even when an error is rethrown.
    ''' </summary>
    Public Overrides Sub Refresh()
        If Not IsDisposed AndAlso Not Disposing Then
            Try
                Me.SuspendLayout()

                If _Case IsNot Nothing Then
                    _Case.CaseAlerts.Refresh()
                    ' For example, three loaded alerts with two marked Active give CaseAlerts = 2.
                    Me.CaseAlerts = _Case.CaseAlerts.Where(Function(alert As cCaseAlert) alert.Active).Count
                End If

                ' Call the base class's Refresh method
                MyBase.Refresh()
            Catch ex As Exception
                Throw
            Finally
                Me.ResumeLayout()
                ' Update forces an immediate paint rather than waiting for the message queue.
                Me.Update()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Flags fees that a charge's current statute makes payable before disposition but that the
    ''' case has not yet assessed; when _Case is Nothing, the label and timer keep whatever state
    ''' they had.
    ''' </summary>
    Public Sub CheckForMissingFeesForStatute()
        Dim MissingFees As Boolean = False
        If _Case IsNot Nothing Then
            For Each Charge As cCaseCharge In _Case.CaseCharges
                If Charge.CurrentPhaseStatute IsNot Nothing Then

                    For Each StatuteFee As cStatuteFee In Charge.CurrentPhaseStatute.StatuteFees

                        ' Only statute fees with a positive ID that exist in the global fee table
                        ' and allow payment before disposition are checked.
                        If StatuteFee.FeeID > 0 AndAlso Globals.Fees.Contains(StatuteFee.FeeID) AndAlso Globals.Fees(StatuteFee.FeeID).AllowPaymentPriorToDisposition Then 'This is a fee and they can pay for it we need to make sure they have paid it.
                            ' OrElse short-circuits, so the second lookup runs only when the first
                            ' found a case fee; a missing fee and an unassessed fee count the
                            ' same.
                            If _Case.CaseFees.GetByFeeID(StatuteFee.FeeID) Is Nothing OrElse Not _Case.CaseFees.GetByFeeID(StatuteFee.FeeID).Assessed Then
                                lblMissingFees.Text = String.Format("({0}) Payable",
                                                                    _Case.CourtType.CourtType)
                                MissingFees = True
                            End If
                        End If
                    Next
                End If
            Next

            ' Any one missing fee across all charges makes the label visible and starts
            ' FlashTimer; otherwise the timer is stopped.
            If MissingFees Then
                lblMissingFees.Visible = True
                FlashTimer.Enabled = True
                FlashTimer.Start()
                lblMissingFees.Visible = True
            Else
                lblMissingFees.Visible = False
                FlashTimer.Stop()
                FlashTimer.Enabled = False
                lblMissingFees.Visible = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows or hides the interest columns by shifting five summary labels 60 pixels. The shift
    ''' happens only when pbShow differs from ShowInterestFields, so repeated calls with the same
    ''' value do not move the labels twice. For example, hiding moves a label at X 300 to X 360.
    ''' </summary>
    Public Sub SetInterestFields(ByVal pbShow As Boolean)
        ' Reset UI, if required.
        If pbShow = False Then
            If ShowInterestFields Then
                Label5.Visible = False
                Label6.Visible = False
                lblInterestDue.Visible = False
                Label3.Location = New Point(Label3.Location.X + 60, Label3.Location.Y)
                Label3.BringToFront()
                Label1.Location = New Point(Label1.Location.X + 60, Label1.Location.Y)
                Label1.BringToFront()
                Label2.Location = New Point(Label2.Location.X + 60, Label2.Location.Y)
                Label2.BringToFront()
                lblTotal.Location = New Point(lblTotal.Location.X + 60, lblTotal.Location.Y)
                lblTotal.BringToFront()
                lblPaid.Location = New Point(lblPaid.Location.X + 60, lblPaid.Location.Y)
                lblPaid.BringToFront()
            End If
        Else
            If Not ShowInterestFields Then

                Label5.Visible = True
                Label6.Visible = True
                lblInterestDue.Visible = True
                Label3.Location = New Point(Label3.Location.X - 60, Label3.Location.Y)
                Label1.Location = New Point(Label1.Location.X - 60, Label1.Location.Y)
                Label2.Location = New Point(Label2.Location.X - 60, Label2.Location.Y)
                lblTotal.Location = New Point(lblTotal.Location.X - 60, lblTotal.Location.Y)
                lblPaid.Location = New Point(lblPaid.Location.X - 60, lblPaid.Location.Y)
            End If
        End If
        ' Every fee row receives the flag, whether or not the header layout changed.
        For Each ctrl As Control In spContainer.Panel1.Controls
            If TypeOf (ctrl) Is ucCaseReceiptItem Then
                CType(ctrl, ucCaseReceiptItem).ShowInterestFields = pbShow
            End If
        Next
        Me.Invalidate()
        Me.Update()
    End Sub

    ''' <summary>
    ''' Discards the existing rows and rebuilds them from the financial summary's fees, then sizes
    ''' the control and applies the configured expand state.
    ''' </summary>
    Private Sub LoadCaseCharges()
        Dim caseReceiptItem As ucCaseReceiptItem
        Dim caseReceiptItemVict As ucCaseReceiptItemVict
        Dim listToBeRemoved As List(Of Control)

        Dim LoadingAfter As Boolean
        Dim locationX As Integer
        Dim locationY As Integer
        Dim width As Integer
        Dim CountOfFees As Integer = 0
        Dim ShowZeroBalanceFees As Boolean
        Dim ZeroBalanceFeesCount As Integer = 0

        ' The caller's loading flag is saved so a nested load restores it instead of clearing it.
        LoadingAfter = mbLoading
        Try
            ' Suspend layout calls to the controls to prevent
            ' unncessary screen draws.
            ShowInterestFields = CMF.NeedsToShowInterestFields
            ' While mbLoading is True, focus-loss and bond-checkbox handlers do not write back to
            ' the financial object.
            mbLoading = True

            Me.SuspendLayout()
            spContainer.Visible = False
            spContainer.Panel1.SuspendLayout()

            'Need to size down the panel while loading.
            Me.Height = 110

            ' Create an empty list to store the controls
            listToBeRemoved = New List(Of Control)()
            spContainer.Panel1.SuspendLayout()
            ' Move all controls to the list to be removed
            For index As Integer = pnlItems.Controls.Count - 1 To 0 Step -1
                listToBeRemoved.Add(pnlItems.Controls(index))
                pnlItems.Controls.RemoveAt(index)
            Next
            ' Dispose of the controls one by one
            For Each ctrl As Control In listToBeRemoved
                ' Tag is cleared before Dispose so the disposed row no longer holds whatever
                ' object it carried.
                ctrl.Tag = Nothing
                ctrl.Dispose()
            Next
            ' Clear the list and reclaim memory
            listToBeRemoved.Clear()
            listToBeRemoved = Nothing

            caseReceiptItem = Nothing
            caseReceiptItemVict = Nothing

            locationX = 0
            locationY = 0
            width = spContainer.Panel1.Width
            CountOfFees = 0

            ' Zero-balance fees are hidden only when the fee count reaches the threshold. Example:
            ' threshold 10, 12 fees, 3 of them at zero outstanding gives 9 rows and the label "3
            ' zero balance fees"; with 5 fees, every fee gets a row.
            ShowZeroBalanceFees = CMF.Fees.Count >= Globals.Settings.ExcludeZeroBalanceFeesFromCashierThreshold

            ZeroBalanceFeesCount = 0
            lblZeroBalance.Visible = False

            For Each feethumbnail As cFeeThumbnail In _CaseMasterFinancial.Fees
                If ShowZeroBalanceFees AndAlso feethumbnail.AmountOutstanding = 0 Then
                    ZeroBalanceFeesCount += 1
                Else
                    ' Create a user control for each charge.

                    If Not pnlItems.Controls.ContainsKey(feethumbnail.CaseFeeID.ToString) Then
                        caseReceiptItem = New ucCaseReceiptItem(feethumbnail, ShowInterestFields, _CaseMasterFinancial.CourtTypeID)
                        caseReceiptItem.Name = feethumbnail.CaseFeeID.ToString
                        caseReceiptItem.Width = width
                        caseReceiptItem.Location = New Point(locationX, locationY)
                        CountOfFees += 1
                        ' Odd-numbered rows get AliceBlue and even-numbered rows the darker blue;
                        ' hidden zero-balance fees do not advance the count.
                        If CountOfFees Mod 2 = 0 Then
                            caseReceiptItem.BackColor = Color.FromArgb(195, 222, 255)
                        Else
                            caseReceiptItem.BackColor = Color.AliceBlue
                        End If

                        ' Rows are placed by bottom docking, so locationY serves as the running
                        ' total of row heights used for sizing below.
                        locationY += caseReceiptItem.Height

                        caseReceiptItem.Dock = DockStyle.Bottom
                        pnlItems.Controls.Add(caseReceiptItem)
                        feethumbnail.UpdateContol()

                        ' A fee with restitution detail gets a victim row directly after it, named
                        ' after the fee row with "VICT" appended and painted in the same color.
                        If feethumbnail.RestitutionDetail IsNot Nothing Then
                            caseReceiptItemVict = New ucCaseReceiptItemVict(feethumbnail)

                            caseReceiptItemVict.Width = width
                            caseReceiptItemVict.Name = String.Format("{0}{1}", caseReceiptItem.Name, "VICT")
                            caseReceiptItemVict.Location = New Point(locationX, locationY)

                            locationY += caseReceiptItemVict.Height
                            caseReceiptItemVict.Dock = DockStyle.Bottom
                            caseReceiptItemVict.BackColor = caseReceiptItem.BackColor

                            caseReceiptItem.HasVictim = True

                            pnlItems.Controls.Add(caseReceiptItemVict)
                        End If

                    End If
                End If
            Next

            'Alert user if zero balance fees are excluded.
            If ZeroBalanceFeesCount > 0 Then
                lblZeroBalance.Text = String.Format("{0} zero balance fees", ZeroBalanceFeesCount)
                lblZeroBalance.Visible = True
            End If

            'Set height of form
            Me.Height = pnlHeader.Height + locationY + 70
            spContainer.Height = pnlHeader.Height + locationY + 70
            spContainer.SplitterDistance = pnlHeader.Height + locationY + 4

            caseReceiptItem = Nothing

            _CaseMasterFinancial.UpdateControl()
            Me.spContainer.Panel1.ResumeLayout()
            Me.ResumeLayout()
            mbLoading = LoadingAfter
            ' Stored so ToggleExpandCollapse can restore the expanded size later.
            _spOriginalDistance = locationY
            ' _open is set to the opposite of the setting because the toggle flips it: a True
            ' setting leaves _open False, and the toggle then expands.
            _open = Not Globals.Settings.ExpandCaseReceiptItemDetails
            ToggleExpandCollapse()
        Finally
            ' The Finally repeats the resume steps and shows the container again, so an exception
            ' during the rebuild does not leave the section hidden.
            Me.spContainer.Panel1.ResumeLayout()
            Me.spContainer.Visible = True
            Me.ResumeLayout()
            mbLoading = LoadingAfter
        End Try

    End Sub
    ''' <summary>
    ''' Uses the same alternation as the load; a victim row takes the color of the fee row before it
    ''' because it does not advance the count.
    ''' </summary>
    Public Sub RecolorCaseReceiptItems()

        Dim count As Integer = 0
        For Each ctrl As Control In spContainer.Panel1.Controls
            If TypeOf (ctrl) Is ucCaseReceiptItem Then
                count += 1
                If count Mod 2 = 0 Then
                    ctrl.BackColor = Color.FromArgb(195, 222, 255)
                Else
                    ctrl.BackColor = Color.AliceBlue
                End If
            ElseIf TypeOf (ctrl) Is ucCaseReceiptItemVict Then
                If count Mod 2 = 0 Then
                    ctrl.BackColor = Color.FromArgb(195, 222, 255)
                Else
                    ctrl.BackColor = Color.AliceBlue
                End If
            End If
        Next
    End Sub

    Private Sub pbExpandCollapse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbExpandCollapse.Click
        If Not IsDisposed AndAlso Not Disposing Then
            ToggleExpandCollapse()
        End If
    End Sub

    ''' <summary>
    ''' Expanding restores the height saved by the load; collapsing fixes the size to the header
    ''' plus a small margin and changes the icon to plus.
    ''' </summary>
    Private Sub ToggleExpandCollapse()

        Me.SuspendLayout()
        Application.UseWaitCursor = True

        If Not _open Then
            pbExpandCollapse.Image = My.Resources.minus
            _open = True

            ' The saved row height is applied as the splitter distance first, then the heights are
            ' set, and then the final distance with the header added.
            spContainer.SplitterDistance = _spOriginalDistance

            Me.Height = pnlHeader.Height + _spOriginalDistance + 70
            spContainer.Height = pnlHeader.Height + _spOriginalDistance + 70
            spContainer.SplitterDistance = pnlHeader.Height + _spOriginalDistance + 4

        Else
            pbExpandCollapse.Image = My.Resources.plus
            _open = False

            spContainer.SplitterDistance = 1
            spContainer.SplitterDistance = 25

            Me.Height = pnlHeader.Height + 80
            spContainer.Height = pnlHeader.Height + 120

        End If

        Application.UseWaitCursor = False
        Me.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Passes the waive request to every fee row in the items panel.
    ''' </summary>
    Public Sub WaiveRelatedFees()
        For Each ctrl As Control In pnlItems.Controls
            If TypeOf (ctrl) Is ucCaseReceiptItem Then
                CType(ctrl, ucCaseReceiptItem).WaiveRelatedFees()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sets the amount to 0.00, zeroes each row's allocation, then revalidates. Because fromUser is
    ''' False, the zero is pushed to the financial object only when no maximum is already set.
    ''' </summary>
    Public Sub ZeroOutAllocationsForRelatedFees()
        PortionAppliedToPay = 0
        txtAmountToPay.Select()
        txtAmountToPay.Text = "0.00"
        For Each ctrl As Control In pnlItems.Controls
            If TypeOf (ctrl) Is ucCaseReceiptItem Then
                CType(ctrl, ucCaseReceiptItem).ZeroOutAllocation()
            End If
        Next

        UpdateAmountPaid(True)
        btnClearAllocations.Select()
    End Sub

    Private Sub btnRemoveCase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemoveCase.Click
        If Not IsDisposed AndAlso Not Disposing Then
            If MessageBox.Show("Case " & CMF.CaseNumber & " will be removed from this transaction." + ControlChars.NewLine + "Are you sure?", "Remove Case From Transaction", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' The financial object is passed as the sender, so the listener knows which case
                ' to take out of the transaction.
                RaiseEvent RemoveCase(CMF, EventArgs.Empty)
            End If
        End If
    End Sub

    Private Sub btnClearAllocations_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearAllocations.Click
        ZeroOutAllocationsForRelatedFees()
    End Sub

    Private Sub btnClearAllocations_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearAllocations.MouseHover
        Dim tt As ToolTip = New ToolTip()
        tt.SetToolTip(btnClearAllocations, "Clear Allocations")
    End Sub

    Private Sub txtAmountToPay_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtAmountToPay.KeyDown
        If Not IsDisposed AndAlso Not Disposing Then
            ' Enter is marked handled and treated as a user entry, so the typed amount may
            ' override a maximum already set.
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                UpdateAmountPaid(True, True)
            End If
        End If
    End Sub

    Private Sub txtAmountToPay_LostFocus(sender As Object, e As System.EventArgs) Handles txtAmountToPay.LostFocus
        ' Focus loss is ignored during a rebuild so the loading code's own focus changes do not
        ' count as user entries.
        If Not IsDisposed AndAlso Not Disposing AndAlso Not mbLoading Then

            If Not IsDisposed AndAlso Not Disposing Then
                UpdateAmountPaid(True, True)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Validates the typed amount, rewrites it formatted, and pushes it to the financial object; it
    ''' returns False when the amount was clamped or the control has no parent. Example: with 150
    ''' outstanding, typing 200 shows a message, sets the text to 150.00 and returns False.
    ''' </summary>
    Public Function UpdateAmountPaid(Optional showError As Boolean = True, Optional fromUser As Boolean = False) As Boolean
        Dim blnSuccess As Boolean = False
        If Parent IsNot Nothing Then

            ' calc should include interest
            Dim dAmountToApply As Decimal = 0
            dAmountToApply = CDecFromString(txtAmountToPay.Text)
            blnSuccess = True

            If CMF IsNot Nothing AndAlso CMF.Fees IsNot Nothing Then
                Dim dTotalOS As Decimal = CMF.TotalOutstanding(Globals)

                If dAmountToApply > dTotalOS Then
                    If showError Then MessageBox.Show("You cannot apply more payment than the amount outstanding of " & Format(dTotalOS, "N"), "Amount Applied Over Amount Outstanding", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    dAmountToApply = dTotalOS
                    blnSuccess = False
                ElseIf dAmountToApply < 0 AndAlso dAmountToApply <> -1 Then
                    If showError Then MessageBox.Show("Please enter a valid amount.", "Amount applied is negative", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    dAmountToApply = -1
                    blnSuccess = False
                ElseIf dAmountToApply = -1 Then
                    ' -1 takes the maximum the case can pay and puts that amount in the box.
                    dAmountToApply = _CaseMasterFinancial.MaxAmountCanPayOnCase
                End If

                txtAmountToPay.Text = Format(dAmountToApply, "N")

                ' Nothing is pushed when the amount already equals the case maximum; once a
                ' maximum is set, only a user entry replaces it.
                If _CaseMasterFinancial.MaxAmountCanPayOnCase <> dAmountToApply Then
                    If Not _CaseMasterFinancial.MaxSet OrElse fromUser Then
                        If fromUser Then
                            ' User entries go through MaxAmountCanPayOnCaseFromUser, while other
                            ' callers set the property directly; both then refresh the control.
                            _CaseMasterFinancial.MaxAmountCanPayOnCaseFromUser(dAmountToApply)
                            _CaseMasterFinancial.UpdateControl()
                        Else
                            _CaseMasterFinancial.MaxAmountCanPayOnCase = dAmountToApply
                            _CaseMasterFinancial.UpdateControl()
                        End If
                    End If
                End If
            End If
        End If

        Return blnSuccess

    End Function

    Private Sub txtAmountToPay_TextChanged(sender As Object, e As System.EventArgs) Handles txtAmountToPay.TextChanged
        If Not IsDisposed AndAlso Not Disposing Then
            ' Raised on every text change, including the formatted text written by
            ' UpdateAmountPaid and the zero written when clearing.
            RaiseEvent PortionAppliedChanged()
        End If
    End Sub

    Private Sub chkBond_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkBond.CheckedChanged
        If Not IsDisposed AndAlso Not Disposing Then
            ' The bond choice is written back only outside a load, so filling in the checkbox does
            ' not count as a change.
            If Not mbLoading Then
                CMF.UseBonds = chkBond.Checked
            End If
        End If
    End Sub

    Private Sub btnOpenCase_Click(sender As Object, e As System.EventArgs) Handles btnOpenCase.Click
        If Not IsDisposed AndAlso Not Disposing Then
            ' The cashier form is noted only when it is the immediate parent, to serve as a
            ' fallback.
            Dim fCashier As frmCashier2 = Nothing
            Dim lParent As Control = Me.Parent
            If TypeOf lParent Is frmCashier2 Then
                fCashier = CType(lParent, frmCashier2)
            End If
            ' Walks up the parent chain to the main form; if one is found, it opens the case on
            ' the fee grid view.
            Do While lParent IsNot Nothing AndAlso Not TypeOf lParent Is frmMain
                lParent = lParent.Parent
            Loop
            If lParent IsNot Nothing Then
                CType(lParent, frmMain).OpenSingleCase(CMF.CaseID, "ucCaseFeesGrid")
            ElseIf fCashier IsNot Nothing AndAlso fCashier.HandleToMainForm IsNot Nothing Then
                fCashier.HandleToMainForm.OpenSingleCase(CMF.CaseID, "ucCaseFeesGrid")
            End If
            fCashier = Nothing
        End If
    End Sub
End Class
