' Toolbar and menu clicks are sent by item name to the print, import, export, approval and
' sequence-number actions. FilterResults reloads the check list from a SQL query, but first asks
' whether the last printed batch came out right. If not, it keeps that batch on screen for
' reprinting; if so, it flags a matching debit line on each printed check's originating
' transaction and clears the batch. UpdateGrid then rebuilds the panel of check item controls,
' totals every check, and sets which approval buttons, menus and combos are shown. SetNextCheck
' and SetStartingSequenceNumber read and write the check account's sequence record to show the
' next check number.
Imports System.Linq
Imports System.Text
Imports FENRIZA.Controls
Imports FENRIZA.Utilities
Imports FENRIZA.DradaNo
Imports FENRIZA.Court.Business


'''<summary>
'''Maintain the list and details for Checks
'''</summary>
Partial Public Class frmChecks : Inherits FENRIZA.DradaNo.FENRIZAForm

#Region "Fields"
#End Region

#Region "Controls"
#End Region

#Region "Methods"

    ''' <summary>
    ''' One handler serves the tool strip and both drop-down menus. Matching uses the lowercased
    ''' item Name, so every case must be written in lowercase. An item whose name matches no case is
    ''' ignored.
    ''' </summary>
    Private Sub toolClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked, mnuPrintApprovals.DropDownItemClicked, mnuImportExport.DropDownItemClicked
        Select Case e.ClickedItem.Name.ToLower
            Case "btnprint"
                Print()

            Case "btnimport"
                ImportReconciliationFile()

            Case "btnexport"
                SelectExportFile()

            Case "btnapprovedisapprove"
                ApproveDisapprove()

            Case "btnsequencenumber"
                SetStartingSequenceNumber()

            Case "btnaccept"
                SetPrintApproval("ACCEPT")

            Case "btnreject"
                SetPrintApproval("REJECT")

            Case "btnhold"
                SetPrintApproval("HOLD")

            Case "btnapprove"
                Approve()

            Case "btndisapprove"
                Disapprove()

            Case "btnifasexport"
                ExportIFAS()

        End Select
    End Sub

    ''' <summary>
    ''' Acts only when select-all accounts is enabled, an account ID is known, both combos exist and
    ''' the account combo is on its first entry. The caller's combo index is saved before the
    ''' account combo moves and is put back afterward, in case the account change clears that combo.
    ''' </summary>
    Private Sub UpdateAccountForStatusOrApprovalLevelChange(ByVal cb As ToolStripComboBox)
        'for Valvomex and others that allow this, if all check accounts selected on load
        'set it to the checkaccount or set of checkaccounts based on the status or approval level scanned
        'after changing, update the account combo with the new selection
        If Globals.Settings.EnableSelectAllCheckAccounts AndAlso _CheckAccountID > 0 _
          AndAlso cbCheckAccount IsNot Nothing AndAlso cbCheckAccount.SelectedIndex = 0 _
          AndAlso cb IsNot Nothing Then
            Dim lActiveIndex As Integer = cb.SelectedIndex
            ' If _CheckAccountID is not in _ListCheckAccountIDs, IndexOf returns -1, which leaves
            ' the account combo with no selection.
            cbCheckAccount.SelectedIndex = _ListCheckAccountIDs.IndexOf(_CheckAccountID)
            cb.SelectedIndex = lActiveIndex
        End If
    End Sub

    ''' <summary>
    ''' Clears the approval level and status filters. Each combo is touched only when it has a
    ''' selection, so an already empty combo is left alone.
    ''' </summary>
    Private Sub ReInitializeAfterAccountChange()
        If cbApprovalLevel.SelectedIndex >= 0 Then
            cbApprovalLevel.SelectedItem = Nothing
        End If
        If cbApprovalStatus.SelectedIndex >= 0 Then
            cbApprovalStatus.SelectedItem = Nothing
        End If
    End Sub

    ''' <summary>
    ''' _LastSql keeps the query so the same filter can be run again later.
    ''' </summary>
    Private Sub FilterResults(ByVal pSql As String)
        _LastSql = pSql
        lblTooManyResults.Text = ""
        Dim lReprintChecks As Boolean = False
        ' A non-empty _printedchecks means a print run has just happened, so the user must confirm
        ' the output before the list is replaced.
        If _printedchecks.Count > 0 Then
            If MessageBox.Show("Did all checks print correctly?", "Reprint Checks", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                lReprintChecks = True
            Else 'yes they printed correctly; restore charge to the check now that it has posted
                Dim lcTransaction As New cTransaction(CourtGlobal.DataLayer.DataBase, CourtGlobal.DataLayer.Globals)
                For Each lcCheck As cCheck In _printedchecks
                    ' Only printed, valid checks with exactly one detail that points to an
                    ' originating transaction are handled; all other checks are skipped.
                    If lcCheck.Status = eCheckStatus.Printed AndAlso lcCheck.Valid AndAlso lcCheck.CheckDetails.Count = 1 AndAlso lcCheck.CheckDetails.ElementAt(0).OriginatingTransactionID > 0 Then
                        lcTransaction.Clear()
                        lcTransaction.Load(String.Format("SELECT {0} FROM {1} WHERE TransactionID={2}", lcTransaction.GetCSVListofDBFields, lcTransaction.GetTableName, lcCheck.CheckDetails.ElementAt(0).OriginatingTransactionID))
                        ' Set after Load, so the flag changes made below do not mark the loaded
                        ' transaction dirty.
                        lcTransaction.SuppressDirty = True 'Do not mark the transaction dirty
                        If lcTransaction.TransactionDetails.Count > 0 Then
                            For Each itemDetail As cTransactionDetail In lcTransaction.TransactionDetails
                                ' The debit line must have no case or case fee, a quantity of 1,
                                ' and all five amounts equal to the check amount. For a 25.00
                                ' check, the fee base, total, outstanding, paid and allocation
                                ' amounts must each be 25.00. Exit For means at most one line per
                                ' transaction is flagged.
                                If itemDetail.eEntryType = eEntryType.Debit AndAlso itemDetail.CaseID <= 0 AndAlso itemDetail.CaseFeeID <= 0 AndAlso itemDetail.Quantity = 1 AndAlso itemDetail.FeeBaseAmount = lcCheck.CheckAmount AndAlso itemDetail.TotalFee = lcCheck.CheckAmount AndAlso itemDetail.AmountOutstanding = lcCheck.CheckAmount AndAlso itemDetail.AmountPaid = lcCheck.CheckAmount AndAlso itemDetail.AllocationAmount = lcCheck.CheckAmount Then
                                    itemDetail.DoNotModify = True
                                    Exit For
                                End If
                            Next
                            ' The details are saved even when no line matched.
                            lcTransaction.TransactionDetails.Save()
                        End If
                    End If
                Next
                ' One cTransaction is reused through Clear for every check and is disposed only
                ' once, after the loop.
                lcTransaction.Dispose()
                lcTransaction = Nothing
                _printedchecks.Clear()
            End If
        End If
        ' Normal path: the old list is disposed, a fresh list is loaded from pSql, and the reprint
        ' panel is hidden.
        If Not lReprintChecks Then
            If _checks IsNot Nothing Then
                _checks.Dispose()
            End If
            _checks = New cChecks(CourtDataLayer.DataBaseShared, CourtDataLayer.GlobalsShared)
            _checks.Load(pSql)
            LockComboBoxes(False)
            pnlReprint.Visible = False
        Else
            ' Reprint path: the printed batch becomes the displayed list. The old list is disposed
            ' only if it is a different object, because disposing the batch itself would destroy
            ' what is being kept. _printedchecks is not cleared, so the next call asks the
            ' question again.
            If _checks IsNot Nothing AndAlso _checks IsNot _printedchecks Then
                _checks.Dispose()
            End If
            _checks = _printedchecks
            _checks.RemoveCheckNumberIfRequireFirstSequence()
            LockComboBoxes(True)
            pnlReprint.Visible = True
        End If

        ' The counter is lowered toward zero, and the grid is rebuilt only when it reaches zero.
        ' For example, a count of 2 skips the first call (2 to 1) and rebuilds on the second (1 to
        ' 0); a count of 0 rebuilds every time.
        If _GridRefreshCount > 0 Then _GridRefreshCount -= 1

        If _GridRefreshCount = 0 Then
            UpdateGrid()
        End If
        ' _count is set by UpdateGrid, so when the rebuild is skipped these buttons reflect the
        ' previous list.
        btnPrint.Enabled = _count > 0
        btnApprove.Enabled = _count > 0
        btnDisapprove.Enabled = _count > 0
        mnuPrintApprovals.Enabled = _count > 0
    End Sub

    Private Sub LockComboBoxes(ByVal pLock As Boolean)
    End Sub

    ''' <summary>
    ''' Rebuilds the panel from _checks and recomputes _count and _total over every check, including
    ''' the ones past the display cap.
    ''' </summary>
    Private Sub UpdateGrid()
        Try
            Application.UseWaitCursor = True
            _count = 0
            _total = 0
            Dim lListControls As New List(Of Control)
            Dim lucCheckItem As ucCheckItem
            Dim lColor As Color = Color.White
            Dim lNextCheck As String = String.Empty
            pnlCheckItems.SuspendLayout()
            ' ToList takes a snapshot because disposing a control removes it from the Controls
            ' collection being walked. The implicit assignment requires every panel control to be
            ' a ucCheckItem. Handlers are detached so disposed items stay unlinked from the form.
            For Each itemControl As Control In pnlCheckItems.Controls.Cast(Of Control).ToList()
                lucCheckItem = itemControl
                RemoveHandler lucCheckItem.RequestContextMenu, AddressOf HandleContextMenuRequest
                RemoveHandler lucCheckItem.RequestHighLight, AddressOf HandleHighLight
                RemoveHandler lucCheckItem.CheckItemCheckedChanged, AddressOf HandleCheckItemCheckedChanged
                RemoveHandler lucCheckItem.frmCheckRowSelectionChanged, AddressOf HandleCheckRowSelectionChanged
                itemControl.Dispose()
            Next
            pnlCheckItems.Controls.Clear()
            Dim lOneApprovalTypeAndStatus As Boolean = True
            Dim lCheckAccountID As Integer = 0
            Dim lOneCheckApprovalRequired As Boolean = False
            Dim lMultiApprovalRequired As Boolean = False
            Dim lLoopCount As Integer = 0
            Dim lCheckCount As Integer = 0
            Dim lItemsAdded As Integer = 0
            ' lOneApprovalTypeAndStatus turns False as soon as any check's account differs from
            ' the first check's account. The two approval flags turn True if any check's account
            ' needs print approval or has multiple approval levels.
            For Each lCheck As cCheck In _checks
                lCheckCount += 1
                If lLoopCount = 0 Then lCheckAccountID = lCheck.CheckAccountID
                If lCheckAccountID <> lCheck.CheckAccountID Then lOneApprovalTypeAndStatus = False
                If Globals.CheckAccounts(lCheck.CheckAccountID).RequirePrintApproval Then lOneCheckApprovalRequired = True
                If cCheck.CheckAccountHasMultipleApprovalLevels(lCheck.CheckAccountID) Then lMultiApprovalRequired = True

                ' Only the first 400 checks get a control, and row colors alternate between white
                ' and AliceBlue. The count and total still include every check.
                If lItemsAdded < 400 Then
                    lItemsAdded += 1
                    lucCheckItem = New ucCheckItem(lCheck, lColor)
                    lucCheckItem.Name = lCheck.CheckID.ToString
                    AddHandler lucCheckItem.RequestContextMenu, AddressOf HandleContextMenuRequest
                    AddHandler lucCheckItem.RequestHighLight, AddressOf HandleHighLight
                    AddHandler lucCheckItem.CheckItemCheckedChanged, AddressOf HandleCheckItemCheckedChanged
                    AddHandler lucCheckItem.frmCheckRowSelectionChanged, AddressOf HandleCheckRowSelectionChanged
                    lucCheckItem.Dock = DockStyle.Top
                    lucCheckItem.BringToFront()
                    lListControls.Add(lucCheckItem)
                    If lColor = Color.White Then
                        lColor = Color.AliceBlue
                    Else
                        lColor = Color.White
                    End If
                End If
                _count += 1
                _total += lCheck.CheckAmount
                lLoopCount += 1
            Next

            ' Approve and Disapprove appear for single-level approval accounts when the user has
            ' the right, and are enabled only when all checks share one account.
            btnApprove.Visible = lOneCheckApprovalRequired AndAlso CourtGlobal.CurrentUser.Rights.CanAccess("ApproveChecks") AndAlso Not lMultiApprovalRequired
            btnApprove.Enabled = lOneApprovalTypeAndStatus
            btnDisapprove.Visible = lOneCheckApprovalRequired AndAlso CourtGlobal.CurrentUser.Rights.CanAccess("DisapproveChecks") AndAlso Not lMultiApprovalRequired
            btnDisapprove.Enabled = lOneApprovalTypeAndStatus

            ' The print-approval menu is instead for multi-level accounts, and it also needs the
            ' setting and a single account.
            mnuPrintApprovals.Visible = lOneCheckApprovalRequired AndAlso CourtGlobal.CurrentUser.Rights.CanAccess("ApproveChecks") AndAlso lMultiApprovalRequired AndAlso Globals.Settings.EnableCheckPrintApprovals AndAlso lOneApprovalTypeAndStatus
            mnuPrintApprovals.Enabled = lOneApprovalTypeAndStatus
            ' The approval combos and labels follow the menu only while no level or status filter
            ' is set; otherwise they keep their current state.
            If _CheckAccountApprovalLevelID <= 0 AndAlso _CheckAccountApprovalStatus = "" Then
                cbApprovalLevel.Visible = mnuPrintApprovals.Visible
                cbApprovalLevel.Enabled = mnuPrintApprovals.Enabled

                lblPendingApproval.Visible = cbApprovalLevel.Visible
                lblPendingApproval.Enabled = cbApprovalLevel.Enabled

                cbApprovalStatus.Visible = mnuPrintApprovals.Visible
                cbApprovalStatus.Enabled = mnuPrintApprovals.Enabled

                lblStatus.Visible = cbApprovalStatus.Visible
                lblStatus.Enabled = cbApprovalStatus.Enabled
            End If

            'If check account has a sequence set to RequirefirstSequence enable btnSequenceNumber (Starting check number)
            If lCheckAccountID > 0 Then
                ' lCheckAccountID is the first check's account. It stays 0 for an empty list,
                ' which hides the starting-number button.
                btnSequenceNumber.Visible = lOneApprovalTypeAndStatus AndAlso CourtGlobal.CurrentUser.Rights.CanAccess("AssignStartingCheckNumber") AndAlso Globals.SequenceNumbers(Globals.CheckAccounts(lCheckAccountID).SequenceID).RequireFirstSequence
            Else
                btnSequenceNumber.Visible = False
            End If

            ' When the account combo reads "all" (case-insensitive) and both settings are on, the
            ' approval combos are shown regardless of the rules above.
            If Globals.Settings.AllowCheckOptionsOnAllAccounts AndAlso Globals.Settings.EnableSelectAllCheckAccounts AndAlso cbCheckAccount.SelectedItem IsNot Nothing AndAlso String.Compare(cbCheckAccount.SelectedItem.ToString, "all", True) = 0 Then
                cbApprovalLevel.Visible = True
                cbApprovalLevel.Enabled = True

                lblPendingApproval.Visible = True
                lblPendingApproval.Enabled = True

                cbApprovalStatus.Visible = True
                cbApprovalStatus.Enabled = True

                lblStatus.Visible = True
                lblStatus.Enabled = True
            End If

            lblCheckTotal.Text = _count.ToString
            ' For example, 1234.5 is shown as "1234.50".
            lblTotalAmount.Text = Format(_total, "#####0.00")
            CalculateSelectedTotalAmounts()
            ' lNextCheck is still empty at this point, so the label is cleared; SetNextCheck fills
            ' it below when the panel has items.
            lblNextCheck.Text = lNextCheck
            Dim lListAddControls As New List(Of Control)
            ' Controls are moved in batches of up to 20, with i = Min(19, remaining - 1) and x
            ' running from 0 to i. For example, 45 controls go in as batches of 20, 20 and 5.
            Do While lListControls.Count > 0
                Dim i As Integer = Math.Min(19, lListControls.Count - 1)
                Dim x As Integer = 0
                Do While x <= i
                    lListAddControls.Add(lListControls(0))
                    lListControls.RemoveAt(0)
                    x += 1
                Loop
                pnlCheckItems.Controls.AddRange(lListAddControls.ToArray)
                lListAddControls.Clear()
            Loop
            lListAddControls = Nothing
            ' The notice appears whenever exactly 400 controls were added, including a list of
            ' exactly 400 checks, which reads "Showing 400 of 400 records.".
            If lItemsAdded = 400 Then
                lblTooManyResults.Text = String.Format("Showing {0} of {1} records.", lItemsAdded, lCheckCount)
            Else
                lblTooManyResults.Text = String.Empty
            End If
            pnlCheckItems.PerformLayout()
            pnlCheckItems.ResumeLayout()
            pnlCheckItems.AutoScroll = True
            pnlCheckItems.Refresh()
            If pnlCheckItems.Controls.Count > 0 Then
                ' With top docking, WinForms places the last control in the collection first, at
                ' the top. That control becomes the highlighted current item, and its account
                ' drives the next check number.
                _CurrentucCheckItem = pnlCheckItems.Controls(pnlCheckItems.Controls.Count - 1)
                _CurrentucCheckItem.Highlight = True
                SetNextCheck()
            End If
            ' Cleared on every rebuild; SetStartingSequenceNumber sets it again after saving a new
            ' start.
            _StartingSeqNumSet = False
        Finally
            Application.UseWaitCursor = False
        End Try
    End Sub

    ''' <summary>
    ''' Needs _CurrentucCheckItem to be set. Sequence numbers are refreshed so the label uses the
    ''' stored value, and the next number is stored + 1: a stored 1041 shows 1042.
    ''' </summary>
    Private Sub SetNextCheck()
        Dim lcCheckAccount As cCheckAccount = Nothing
        lcCheckAccount = Globals.CheckAccounts.GetByID(_CurrentucCheckItem.Check.CheckAccountID)
        Globals.SequenceNumbers.Refresh()
        lblNextCheck.Text = (Globals.SequenceNumbers(lcCheckAccount.SequenceID).SequenceNumber + 1).ToString
        lcCheckAccount = Nothing
    End Sub

    Private Sub SetStartingSequenceNumber()
        Dim lcCheckAccount As cCheckAccount = Nothing
        Dim lcSequenceNumber As cSequenceNumber = Nothing

        If pnlCheckItems.Controls.Count > 0 Then
            ' The account is taken from the first control in the panel; a control that is not a
            ' ucCheckItem leaves nothing found.
            Dim lucCheckItem As ucCheckItem = TryCast(pnlCheckItems.Controls(0), ucCheckItem)
            If lucCheckItem IsNot Nothing Then
                lcCheckAccount = Globals.CheckAccounts(lucCheckItem.Check.CheckAccountID)
                If lcCheckAccount IsNot Nothing Then
                    lcSequenceNumber = Globals.SequenceNumbers(lcCheckAccount.SequenceID)
                End If
            End If
        End If
        If lcCheckAccount IsNot Nothing AndAlso lcSequenceNumber IsNot Nothing Then
            Dim lProceed As String = String.Empty
            Dim lint As Integer = -1
            Dim lValidEntry As Boolean = False
            Dim lsb As New StringBuilder
            ' Repeats until a positive integer is entered. The default "0" fails this check, and
            ' so does an empty reply. Choosing Cancel on the error prompt exits without saving
            ' anything.
            Do While lValidEntry = False
                lProceed = InputBox(String.Format("Please enter the starting sequence number for checkaccount {0}.", lcCheckAccount.AccountName), lcCheckAccount.AccountName, "0")
                If Not Integer.TryParse(lProceed, lint) OrElse lint <= 0 Then
                    lsb.AppendLine(String.Format("{0} is not a valid integer for a sequence.", lProceed))
                    lsb.AppendLine("Would you like to enter another number ? (cancel to exit)")
                End If
                If lsb.Length > 0 Then
                    If MessageBox.Show(lsb.ToString, "Invalid Entry", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Cancel Then
                        Exit Sub
                    End If
                Else
                    lValidEntry = True
                End If
                lsb.Length = 0
            Loop
            ' The value is saved minus one because SetNextCheck shows stored + 1: entering 5000
            ' saves 4999, and the label then shows 5000.
            lcSequenceNumber.SequenceNumber = lint - 1
            lcSequenceNumber.Save()
            _StartingSeqNumSet = True
            If _CurrentucCheckItem IsNot Nothing Then
                SetNextCheck()
            End If
        Else
            MessageBox.Show("Failed to find the checkaccount and/or the sequence record", "Cannot Perform Action", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

#End Region

End Class
