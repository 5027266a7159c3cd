' Drives the cashier screen's payment-file import and export, the single case panel beside the
' cases grid, the payer and on-behalf-of party combo boxes, escrow account selection, payment plan
' creation and the transaction comment. An import validates the chosen file, opens each distinct
' case it names, adds a partial payment fee where the import pays less than is owed, and then
' redraws the receipt. Changing the grid row swaps which case the one ucRecieptCase on pnlCases
' shows. The party combos are rebuilt from the case at index 1 of _transactionCases, and
' mbLoadingCombo keeps their change handlers quiet while they are rebound. Picking a payer then
' drives the escrow account picker, and the picker in turn drives the balance label and receipt
' address.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.Windows.Cashier
Imports System.IO
Imports System.Text
Imports FENRIZA.Court.Reports
Imports System.Collections.Generic
Imports FENRIZA.SharedRemoting
Imports FENRIZA.eRecord
Imports FENRIZA.BMDTOs
Imports FENRIZALib.Conversion

Partial Public Class frmCashier2
    Inherits FENRIZA.DradaNo.FENRIZAForm

    'Notes...
    '
    ' This form contains all of the methods used to operate the Cashier screen outside of
    '   the ucRecieptCase functionality.  I call the Cashier screen the 'Container' screen.
    '   This is where you add cases, and add fees and surcharges that are not directly related
    '   to any cases.
    '
    ' The major pieces are...
    '
    '   Higher level, overall code
    '   The cases grid
    '   The party combo boxes
    '   Adding and removing payment plans
    '   The Panel and container 'Cases' (ucRecieptCase).
    '       Much of the interaction with an individual case is done inside the ucRecieptCase class
    '           coded mostly in the other colocated files.
    '

    Private Sub SelectExportFile()
        ' Two dialogs run in turn: the first picks the payment-file document, the second the
        ' target path; cancelling either ends the export without writing anything.
        Dim document As cDocument = Nothing
        Using frm As New frmSelectExportFile(frmSelectExportFile.eFileMode.PaymentFile)
            If frm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                document = frm.CurrentDocument
            End If
        End Using
        If document Is Nothing Then
            Exit Sub
        End If
        Dim selectedFileName As String = String.Empty
        Using fd As SaveFileDialog = New SaveFileDialog()
            fd.CheckPathExists = True
            fd.OverwritePrompt = True
            fd.Title = "Save File"
            fd.ValidateNames = True
            ' With AddExtension and DefaultExt set, a name typed without an extension is saved
            ' with ".txt" appended.
            fd.AddExtension = True
            fd.DefaultExt = "txt"
            fd.Filter = "(*.txt) |*.txt|(*.*) |*.*"
            If fd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                selectedFileName = fd.FileName
            End If
        End Using
        ' An empty name means the save dialog was cancelled.
        If selectedFileName.Length > 0 Then
            document.WriteImageTo(selectedFileName)
        End If
    End Sub

    Public Sub SelectImportFile()
        ' A new transaction is started before the import dialog opens, so even a cancelled import
        ' leaves the screen on a fresh transaction.
        StartNewTransaction(Nothing, True, True, 0)
        Using frm As New frmSelectImportFile("Imports.Payments")
            If frm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ImportPaymentFile(frm.lookup)
                ' Both refund check boxes are locked once a payment file has been loaded.
                chkApplyChangeAsRefund.Enabled = False
                chkApplyOverageAsRefund.Enabled = False
            End If
        End Using
    End Sub

    Public Sub ImportPaymentFile(ByVal pcLookup As FENRIZA.Court.Business.cLookup)
        Dim selectImportFileDialog As System.Windows.Forms.OpenFileDialog
        Dim errors As StringBuilder
        Dim problem As StringBuilder
        Dim thisCase As cCase = Nothing
        Using frm As New frmProgress()
            ' The progress form is driven only through these three events, so each exit path must
            ' remove the same handlers before the Using block disposes the form.
            AddHandler UpdateMessage, AddressOf frm.ChangeMessage
            AddHandler UpdateProgress, AddressOf frm.Increment
            AddHandler RestartProgress, AddressOf frm.StartProgress
            RaiseEvent RestartProgress("Reading Import File.....", 0, 0)
            frm.Show()
            ' The import object built from the lookup supplies the starting folder for the open
            ' dialog and the file name shown before any file is chosen.
            ImportFile = New cImportPaymentFile(pcLookup)
            lblFileName.Text = String.Format("File Name:  {0}", ImportFile.FileName)
            lblFileName.Refresh()
            selectImportFileDialog = New System.Windows.Forms.OpenFileDialog()
            selectImportFileDialog.InitialDirectory = ImportFile.FilePath
            selectImportFileDialog.Multiselect = False
            selectImportFileDialog.Title = "Please select the file you wish to import."
            If selectImportFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' The chosen path replaces the lookup's FilePath, and ValidateFile and the record
                ' list then work from this file.
                ImportFile.FilePath = selectImportFileDialog.FileName
            Else
                System.Windows.Forms.MessageBox.Show("No file was specified.", "No File Chosen", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Handlers are removed before the early exit so no later event reaches the
                ' disposed progress form.
                RemoveHandler UpdateProgress, AddressOf frm.Increment
                RemoveHandler RestartProgress, AddressOf frm.StartProgress
                RemoveHandler UpdateMessage, AddressOf frm.ChangeMessage
                Exit Sub
            End If

            'Now parse the file
            'Have we been passed a valid file?
            errors = New StringBuilder
            ' ValidateFile returns the problem text; an empty result means the file may be
            ' imported, and only then does the screen switch to PaymentFile mode.
            problem = ImportFile.ValidateFile(Nothing)
            If problem.Length > 0 Then
                frm.Hide()
                errors.AppendLine("The following problems exist in the import file:")
                errors.Append(problem.ToString)
                errors.AppendLine("This file cannot be imported until these issues are resolved.")
                System.Windows.Forms.MessageBox.Show(errors.ToString, "Cannot Import File", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                Mode = ReceiptMode.PaymentFile
                lblFileName.Text = String.Format("File Name:  {0}", ImportFile.FileName)
                lblFileName.Refresh()
                ' When the file names a payer, a cCaseParty carrying only that PartyID becomes the
                ' transaction party before any cases are opened.
                If ImportFile.PartyID > 0 Then
                    Dim thisParty As New Business.cCaseParty(CourtGlobal.Database, CourtGlobal.Globals)
                    thisParty.PartyID = ImportFile.PartyID
                    _transactionParty = thisParty
                    UpdateReceiptParty(False)
                End If
                ' The progress maximum is the record count rather than the case count, because
                ' every record advances the bar by one, duplicates included.
                RaiseEvent RestartProgress("Opening Cases.....", ImportFile.ImportPaymentRecords.Count, 0)
                'Now open up the cases in the document
                Dim existCases As New List(Of Integer)
                Dim totalCases As Integer = ImportFile.ImportPaymentRecords.Count
                Dim Counter As Integer = 0
                For Each record As cImportPaymentRecord In ImportFile.ImportPaymentRecords
                    RaiseEvent UpdateProgress(1)
                    ' Each case is opened once, and its line number, payment cap and non-case
                    ' amount come from its first record; later records for the same CaseID are
                    ' skipped. With records for cases 5, 5 and 9, Counter reaches 2 while
                    ' totalCases stays 3, so the last message reads "Opening 2 of 3 cases...".
                    If Not existCases.Contains(record.CaseID) Then
                        Counter += 1
                        RaiseEvent UpdateMessage(String.Format("Opening {0} of {1} cases...", Counter, totalCases))
                        existCases.Add(record.CaseID)
                        AddCase(record.CaseID, False)
                        ' AddCase must already have put the case into the transaction cases for
                        ' this lookup to return it.
                        thisCase = GetCaseFromTransactionCases(record.CaseID)
                        thisCase.ImportLineNumber = record.Line
                        '3.0.6 changes to payments resulted in adding our LineNumber to the cCase object, since we are no longer mapping fees from the Document
                        thisCase.ImportMaxAmountCanPay = record.TotalPaymentAmount
                        '3.0.6 changes to payments resulted in adding our Non case info to the cCase object
                        thisCase.ImportNonCase = record.NonCaseAmount
                        'Partial Payment Fee must be added here, before the lines are loaded for the Case in ucReceiptCase.AddCase
                        If thisCase.CaseFees.GetTotalAssessedAmountPaid = 0 AndAlso thisCase.CaseFees.GetTotalAssessedAmountOutstanding > 0 AndAlso thisCase.CaseFees.GetTotalAssessedAmountOutstanding > record.TotalPaymentAmount Then
                            ' The HasPartialPaymentFee check keeps a case that already carries the
                            ' fee from getting a second one.
                            If Not thisCase.CaseFees.HasPartialPaymentFee Then
                                '3.0.6 add partial payment fee on import, according to court's setting
                                Dim newFee As cCaseFee = thisCase.CaseFees.AddCaseFee(CourtGlobal.Globals.CourtTypes(thisCase.CourtTypeID).PartialPaymentFeeID)
                                ' The fee is marked assessed and saved at once, and
                                ' ImportPPFeeAdded records that the import itself added it.
                                newFee.Assessed = True
                                newFee.Save()
                                thisCase.ImportPPFeeAdded = True
                            End If
                        End If
                    End If
                Next

                ' The progress bar is restarted with the transaction case count for the screen
                ' reload done by UpdateReceipt.
                RaiseEvent RestartProgress("Loading Screen.....", _transactionCases.Count, 0)
                UpdateReceipt()

                ' The progress form is hidden on both the valid and the invalid branch before the
                ' grid takes focus.
                frm.Hide()
            End If
            ' Setting Row to -1 and then to the first data row forces a row change even when that
            ' row was already current. This fires BeforeRowColChange, so LoadBatchRow shows the
            ' first case's panel.
            If fgCases2.Rows.Count > fgCases2.Rows.Fixed Then
                fgCases2.Row = -1
                fgCases2.Row = fgCases2.Rows.Fixed
                fgCases2.Focus()
            End If

            ' These removals mirror the AddHandler calls above, so the disposed progress form gets
            ' no further events.
            RemoveHandler UpdateProgress, AddressOf frm.Increment
            RemoveHandler RestartProgress, AddressOf frm.StartProgress
            RemoveHandler UpdateMessage, AddressOf frm.ChangeMessage
        End Using 'frm

    End Sub

    Private Sub fgCases2_BeforeRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgCases2.BeforeRowColChange
        ' Row changes caused while the grid is being filled or disposed must not swap the case
        ' panel.
        If fgCases2.IsDisposed OrElse mbLoadingfgCases2 OrElse fgCases2.Disposing Then Exit Sub
        ' Header rows and indexes past the last cMF entry are ignored.
        If (e.NewRange.r1 < fgCases2.Rows.Fixed) OrElse (e.NewRange.r1 > (cMF.Count - 1)) Then Exit Sub
        ' The case panel is loaded for the row being entered before the grid finishes moving to
        ' it.
        LoadBatchRow(e.NewRange.r1)
    End Sub

    ''' <summary>
    ''' pnlCases holds at most one ucRecieptCase, named by its CaseID. After the first one is
    ''' created it is reused through ChangeCase, so its event handlers are attached only once. A row
    ''' whose CaseID is 0 or less leaves the panel as it is.
    ''' </summary>
    Private Sub LoadBatchRow(ByVal pIndex As Integer)
        Dim mc As ucRecieptCase = Nothing
        Dim CaseID As Integer = CIntFromObj(fgCases2.Rows(pIndex)("CaseID"))
        If CaseID > 0 Then
            If pnlCases.Controls.Count = 0 Then
                ' The first control for a case is built from the cMF entry for that CaseID and
                ' given the matching transaction case object.
                mc = New ucRecieptCase(cMF(CaseID))
                mc.Name = CaseID.ToString
                mc.CaseObject = GetCaseFromTransactionCases(CaseID)
                AddHandler mc.RemoveCase, AddressOf RemoveCase
                AddHandler mc.PartialPaymentFeeAdded, AddressOf PrintPartialPaymentAgreementIfNecessary
                AddHandler mc.PartialPaymentFeeRemoved, AddressOf PartialPaymentFeeRemoved
                mc.Dock = System.Windows.Forms.DockStyle.Top
                pnlCases.Controls.Add(mc)
                mc.BringToFront()
            Else
                ' A panel already showing this CaseID is left untouched, which avoids reloading on
                ' repeated row events.
                If String.Compare(pnlCases.Controls(0).Name, CaseID.ToString, StringComparison.OrdinalIgnoreCase) = 0 Then
                    'do nothing; it's already loaded
                Else
                    ' CType throws if the panel's only control is not a ucRecieptCase.
                    mc = CType(pnlCases.Controls(0), ucRecieptCase)
                    pnlCases.SuspendLayout()
                    ' The control is removed and re-added under its new name, so any keyed lookup
                    ' on pnlCases finds it by the new CaseID.
                    pnlCases.Controls.RemoveByKey(mc.Name)
                    If TransactionCasesContains(CaseID) Then
                        mc.ChangeCase(GetCaseFromTransactionCases(CaseID), cMF(CaseID))
                        mc.Name = CaseID.ToString
                        'Update the case object being used

                        pnlCases.Controls.Add(mc)
                        pnlCases.ResumeLayout()
                    Else
                        ' A case that is no longer in the transaction has its control disposed,
                        ' which leaves the panel empty; the next call then creates a fresh
                        ' control.
                        mc.Dispose()
                    End If
                End If
            End If
        End If
        mc = Nothing
    End Sub

    ''' <summary>
    ''' Forwards the action to whichever case is shown in pnlCases; TryCast gives Nothing, and
    ''' nothing happens, when that control is not a ucRecieptCase.
    ''' </summary>
    Sub ElectSchool()
        Dim mc As ucRecieptCase = TryCast(pnlCases.Controls(0), ucRecieptCase)
        If mc IsNot Nothing Then
            mc.ElectSchool()
        End If
    End Sub

    ''' <summary>
    ''' Same forwarding as ElectSchool, for Reduce on the displayed case.
    ''' </summary>
    Sub Reduce()
        Dim mc As ucRecieptCase = TryCast(pnlCases.Controls(0), ucRecieptCase)
        If mc IsNot Nothing Then
            mc.Reduce()
        End If
    End Sub

    ''' <summary>
    ''' Same forwarding as ElectSchool, for Dismiss on the displayed case.
    ''' </summary>
    Sub Dismiss()
        Dim mc As ucRecieptCase = TryCast(pnlCases.Controls(0), ucRecieptCase)
        If mc IsNot Nothing Then
            mc.Dismiss()
        End If
    End Sub

    ''' <summary>
    ''' The search runs over every grid row, fixed rows included, and returns the index of the first
    ''' row whose CaseID matches; it returns -1 when no row matches or while the grid is being
    ''' disposed.
    ''' </summary>
    Private Function FindfgCases2RowIndex(ByVal pCaseID As Integer) As Integer
        If fgCases2.Disposing Then Return -1
        Dim RowIndex As Integer = -1
        For Each row As C1.Win.C1FlexGrid.Row In fgCases2.Rows
            If CIntFromObj(row("CaseID")) = pCaseID Then
                RowIndex = row.Index
                Exit For
            End If
        Next
        Return RowIndex
    End Function

    Private Sub LoadPartyCombos()
        ' The payer list is loaded before the on-behalf-of list.
        LoadcboFromCaseParty()
        LoadcboOBOCasePartyID()
    End Sub
    ''' <summary>
    ''' The combo is rebuilt with a blank cCashierParty at index 0, followed by the parties of the
    ''' case at index 1 of _transactionCases. Attorneys appear only while their DeactivateDate
    ''' equals Nothing, judges never appear, and entries with no Party object are skipped. With one
    ''' case entry or fewer, only the blank entry is offered.
    ''' </summary>
    Private Sub LoadcboFromCaseParty()
        Try
            mbLoadingCombo = True
            ' The data source is detached before the old items are disposed, so the combo never
            ' binds to disposed objects.
            cboFromCaseParty.DataSource = Nothing
            For n As Integer = 0 To listcboFromCaseParty.Count - 1
                listcboFromCaseParty(n).Dispose()
            Next
            listcboFromCaseParty.Clear()

            Dim CommboParty As cCashierParty = Nothing
            CommboParty = New cCashierParty()
            listcboFromCaseParty.Add(CommboParty)
            If _transactionCases.Count > 1 Then
                For n As Integer = 0 To _transactionCases(1).CaseParties.Count - 1
                    CommboParty = Nothing
                    If _transactionCases(1).CaseParties.Items(n).Party IsNot Nothing Then
                        Select Case _transactionCases(1).CaseParties.Items(n).Party.PrimaryPartyType
                            Case "ATT"
                                If _transactionCases(1).CaseParties.Items(n).DeactivateDate = Nothing Then
                                    CommboParty = New cCashierParty(_transactionCases(1).CaseParties.Items(n))
                                End If
                            Case "JDG"
                                'do nothing
                            Case Else
                                CommboParty = New cCashierParty(_transactionCases(1).CaseParties.Items(n))
                        End Select
                    End If
                    If CommboParty IsNot Nothing Then
                        listcboFromCaseParty.Add(CommboParty)
                    End If
                Next n
            End If
            With cboFromCaseParty
                .DisplayMember = "DisplayName"
                .ValueMember = "CasePartyID"
                .DataSource = listcboFromCaseParty
                ' Clearing the selection first means that, when no current transaction party is
                ' found in the new list, the combo is left with nothing selected.
                .SelectedIndex = -1
                If _transaction IsNot Nothing AndAlso _transactionParty IsNot Nothing AndAlso _transactionParty.PartyID > 0 Then
                    Dim thisCashierParty As cCashierParty = FindFromCashierParty(_transactionParty)
                    If thisCashierParty IsNot Nothing Then
                        cboFromCaseParty.SelectedItem = thisCashierParty
                    End If
                End If
            End With
        Finally
            ' Finally resets the flag even if binding throws; otherwise the change handlers would
            ' stay silenced.
            mbLoadingCombo = False
        End Try
    End Sub

    ''' <summary>
    ''' The same party filter as the payer list is used here. A "NONE" entry with CasePartyID 0 is
    ''' inserted at index 0 only after the list is filled, so it always comes first, even when no
    ''' case entry exists.
    ''' </summary>
    Private Sub LoadcboOBOCasePartyID()
        Try
            mbLoadingCombo = True
            cboOBOCasePartyID.DataSource = Nothing
            For n As Integer = 0 To listcboOBOCasePartyID.Count - 1
                listcboOBOCasePartyID(n).Dispose()
            Next
            listcboOBOCasePartyID.Clear()
            Dim CommboParty As cCashierParty = Nothing
            If _transactionCases.Count > 1 Then


                For n As Integer = 0 To _transactionCases(1).CaseParties.Count - 1
                    CommboParty = Nothing
                    If _transactionCases(1).CaseParties.Items(n).Party IsNot Nothing Then
                        Select Case _transactionCases(1).CaseParties.Items(n).Party.PrimaryPartyType
                            Case "ATT"
                                If _transactionCases(1).CaseParties.Items(n).DeactivateDate = Nothing Then
                                    CommboParty = New cCashierParty(_transactionCases(1).CaseParties.Items(n))
                                End If
                            Case "JDG"
                                'do nothing
                            Case Else
                                CommboParty = New cCashierParty(_transactionCases(1).CaseParties.Items(n))
                        End Select
                    End If
                    If CommboParty IsNot Nothing Then
                        listcboOBOCasePartyID.Add(CommboParty)
                    End If
                Next n
            End If
            Dim NonePartyID As New cCashierParty()
            NonePartyID.CasePartyID = 0
            NonePartyID.DisplayName = "NONE"
            listcboOBOCasePartyID.Insert(0, NonePartyID)
            With cboOBOCasePartyID
                .DisplayMember = "DisplayName"
                .ValueMember = "CasePartyID"
                .DataSource = listcboOBOCasePartyID

                ' The selection is restored from the transaction's stored OBOCasePartyID, so a
                ' stored value of 0 selects "NONE".
                If _transaction IsNot Nothing Then
                    For n As Integer = 0 To listcboOBOCasePartyID.Count - 1
                        If _transaction.OBOCasePartyID = listcboOBOCasePartyID(n).CasePartyID Then
                            cboOBOCasePartyID.SelectedItem = listcboOBOCasePartyID(n)
                            Exit For
                        End If
                    Next n
                End If
            End With
            ' Exit Sub still runs the Finally block, so the loading flag is cleared on this path
            ' as well.
            Exit Sub
        Catch ex As Exception
            Throw
        Finally
            mbLoadingCombo = False
        End Try
    End Sub

    ''' <summary>
    ''' Selection changes made while the combos are being rebuilt are ignored. Before the form has
    ''' loaded, the change is only flagged through bSetPartyCombos; after loading, the selection is
    ''' copied to cMF.OBOCasePartyID, with 0 when no item is resolved.
    ''' </summary>
    Private Sub cboOBOCasePartyID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOBOCasePartyID.SelectedIndexChanged
        If mbLoadingCombo Then Exit Sub
        If bFormLoaded Then
            Dim thisComboItem As cCashierParty = TryCast(cboOBOCasePartyID.SelectedValue, cCashierParty)
            If thisComboItem IsNot Nothing Then
                cMF.OBOCasePartyID = thisComboItem.CasePartyID
            Else
                cMF.OBOCasePartyID = 0
            End If
        Else
            bSetPartyCombos = True
        End If
    End Sub

    ''' <summary>
    ''' After loading, the selected entry is resolved to a case party of the case at index 1, and no
    ''' selection gives no transaction party. The receipt party is updated first and the escrow
    ''' account looked up second, so the lookup uses the newly chosen party.
    ''' </summary>
    Private Sub cboFromCaseParty_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFromCaseParty.SelectedValueChanged
        If mbLoadingCombo Then Exit Sub
        If bFormLoaded Then
            If _transactionCases.Count > 1 AndAlso cboFromCaseParty.SelectedValue IsNot Nothing Then
                _transactionParty = _transactionCases(1).CaseParties.GetByID(CType(cboFromCaseParty.SelectedValue, cCashierParty).CasePartyID)
            Else
                _transactionParty = Nothing
            End If
            'need to pull addres from _transactionParty
            UpdateReceiptParty(False)
            FindEscrowAccount()
        Else
            bSetPartyCombos = True
        End If
    End Sub

    ''' <summary>
    ''' The party's own escrow account is used first, then its default parent party's, and each
    ''' needs a non-zero EscrowAccountID. The picker shows the account only if it is active with a
    ''' positive ID; otherwise it falls back to the dummy account. The balance is shown for the
    ''' account that was found whether or not it is active.
    ''' </summary>
    Private Sub FindEscrowAccount()
        Dim escrowAccount As cEscrowAccount = Nothing
        If _transactionParty IsNot Nothing AndAlso _transactionParty.Party IsNot Nothing AndAlso _transactionParty.Party.EscrowAccount IsNot Nothing AndAlso _transactionParty.Party.EscrowAccountID <> 0 Then
            escrowAccount = _transactionParty.Party.EscrowAccount
        ElseIf _transactionParty IsNot Nothing AndAlso _transactionParty.Party IsNot Nothing AndAlso _transactionParty.Party.DefaultParentParty IsNot Nothing AndAlso _transactionParty.Party.DefaultParentParty.EscrowAccount IsNot Nothing AndAlso _transactionParty.Party.DefaultParentParty.EscrowAccountID <> 0 Then
            escrowAccount = _transactionParty.Party.DefaultParentParty.EscrowAccount
        End If
        If escrowAccount IsNot Nothing AndAlso escrowAccount.EscrowAccountID > 0 AndAlso escrowAccount.Active Then
            pittEscrowAccount.Value = escrowAccount.EscrowAccountID
        Else
            pittEscrowAccount.Value = _dummyEscrowAccount.EscrowAccountID
        End If
        ShowEscrowBalance(escrowAccount)
    End Sub

    ''' <summary>
    ''' With no account, or an ID of 0, the balance and its caption are hidden and reset. Otherwise
    ''' the current balance is formatted, so 1234.5 displays as "$1,234.50".
    ''' </summary>
    Private Sub ShowEscrowBalance(ByVal pescrowaccount As cEscrowAccount)
        If pescrowaccount Is Nothing OrElse pescrowaccount.EscrowAccountID = 0 Then
            lblEscrowBalance.Text = "$0.00"
            lblEscrowBalance.Visible = False
            lblBal.Visible = False
        Else
            lblEscrowBalance.Text = pescrowaccount.GetCurrentEscrowBalance.ToString("$#,##0.00")
            lblEscrowBalance.Visible = True
            lblBal.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Passing Nothing returns the first list entry, which after LoadcboFromCaseParty is the blank
    ''' party. Otherwise the entry is matched by CasePartyID, and Nothing is returned when no entry
    ''' matches.
    ''' </summary>
    Private Function FindFromCashierParty(ByVal pCaseParty As cCaseParty) As cCashierParty
        If pCaseParty Is Nothing Then
            If listcboFromCaseParty.Count > 0 Then
                Return listcboFromCaseParty(0)
            Else
                Return Nothing
            End If
        End If
        For n As Integer = 0 To listcboFromCaseParty.Count - 1
            If listcboFromCaseParty(n).CasePartyID = pCaseParty.CasePartyID Then
                Return listcboFromCaseParty(n)
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Works like FindFromCashierParty; for Nothing it returns entry 0, which after
    ''' LoadcboOBOCasePartyID is the "NONE" party.
    ''' </summary>
    Private Function FindOBOCashierParty(ByVal pCaseParty As cCaseParty) As cCashierParty
        If pCaseParty Is Nothing Then
            If listcboOBOCasePartyID.Count > 0 Then
                Return listcboOBOCasePartyID(0)
            Else
                Return Nothing
            End If
        End If
        For n As Integer = 0 To listcboOBOCasePartyID.Count - 1
            If listcboOBOCasePartyID(n).CasePartyID = pCaseParty.CasePartyID Then
                Return listcboOBOCasePartyID(n)
            End If
        Next
        Return Nothing
    End Function


    Private Sub CreatePaymentPlan()
        Try
            txtReceiptName.Focus()
            ' Users without the CreatePaymentPlan right are stopped before any dialog opens.
            If CourtGlobal.CurrentUser.Rights.CanAccess("CreatePaymentPlan") = False Then
                System.Windows.Forms.MessageBox.Show("You do not have permission to create payment plans.", "Insufficient Rights", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim caseids As New List(Of Integer)
            ' Only positive CaseIDs are passed to the payment plan dialogs.
            For Each Case_Renamed As cCase In _transactionCases
                If Case_Renamed.CaseID > 0 Then caseids.Add(Case_Renamed.CaseID)
            Next
            ' When split plans are allowed, the dialog may return several plans. A single plan
            ' starts the payment-plan transaction directly, and several plans are wrapped in a
            ' cPaymentPlans so the user can choose one. Without split plans, the single-plan
            ' dialog is shown with its save button.
            If CourtGlobal.Globals.Settings.AllowSplitPaymentPlans Then
                Using frm As frmManagePaymentPlan2 = New frmManagePaymentPlan2(caseids)
                    If frm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                        If frm.PaymentPlans IsNot Nothing Then
                            If frm.PaymentPlans.Count > 0 Then
                                If frm.PaymentPlans.Count = 1 Then
                                    ' _paymentPlanAdded is set before the new transaction starts,
                                    ' in each branch that starts one.
                                    _paymentPlanAdded = True
                                    StartNewTransactionForPaymentPlan(frm.PaymentPlans(0), False)
                                Else
                                    'we need to come up with a list of existing payment plans to use
                                    Dim thesePaymentPlans As New cPaymentPlans(CourtGlobal.Globals.Database, CourtGlobal.Globals)
                                    For Each thisPlan As cPaymentPlan In frm.PaymentPlans
                                        thesePaymentPlans.Add(thisPlan)
                                    Next
                                    Using frmSelectPlan As frmSelectPaymentPlan = New frmSelectPaymentPlan(thesePaymentPlans)
                                        If frmSelectPlan.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                                            _paymentPlanAdded = True
                                            StartNewTransactionForPaymentPlan(frmSelectPlan.SelectedPlan, False)
                                        End If
                                    End Using
                                End If
                            End If
                        End If
                    End If
                End Using
            Else
                Using frm As New frmManagePaymentPlan(caseids)
                    frm.ShowPnlButtons = True
                    frm.btnSavePaymentPlan.Visible = True
                    If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                        If frm.PaymentPlan IsNot Nothing Then
                            _paymentPlanAdded = True
                            StartNewTransactionForPaymentPlan(frm.PaymentPlan, False)
                        End If
                    End If
                End Using
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub


    Private Sub lblComment_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblComment.Click
        Try
            ' In CaseNumber mode a transaction must exist before a comment can be edited. In other
            ' modes, a comment entered with no transaction is kept in _Comment instead of on a
            ' transaction.
            If _transaction Is Nothing AndAlso Mode = ReceiptMode.CaseNumber Then
                System.Windows.Forms.MessageBox.Show("Please load or start a new transaction.", "Cannot perform Action", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If _transaction IsNot Nothing Then
                Using frm As New frmEditComment(_transaction)
                    If frm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                        _transaction.Comment = frm.Comment
                    End If
                End Using 'frm
            Else
                Using frm As New frmEditComment(_Comment)
                    If frm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                        _Comment = frm.Comment
                    End If
                End Using 'frm
            End If
        Catch ex As Exception
            ' Errors are shown to the user instead of being passed on to the caller.
            CourtGlobal.ShowError(ex, "")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' A positive ID is looked up in the global escrow accounts. When no transaction party is set,
    ''' the account is refreshed and its name and address fill the receipt fields, while an existing
    ''' party keeps its own address. An ID of 0 or less hides the balance.
    ''' </summary>
    Private Sub pittEscrowAccount_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pittEscrowAccount.ValueChanged
        Dim escrowAccountID As Integer = CIntFromObj(pittEscrowAccount.Value)
        If escrowAccountID > 0 Then
            Dim thisEscAcct As cEscrowAccount = CourtGlobal.Globals.EscrowAccounts.GetByEscrowAccountID(escrowAccountID)
            If _transactionParty Is Nothing Then
                thisEscAcct.Refresh()
                txtReceiptName.Text = thisEscAcct.AccountName
                txtAddress1.Text = thisEscAcct.Address1
                txtAddress2.Text = thisEscAcct.Address2
                txtCity.Text = thisEscAcct.City
                txtState.Text = thisEscAcct.State
                txtZip.Text = thisEscAcct.Zip
            End If
            ShowEscrowBalance(thisEscAcct)
            thisEscAcct = Nothing
        Else
            ShowEscrowBalance(Nothing)
        End If
    End Sub

    ''' <summary>
    ''' The NSF fee goes to the cMF entry keyed -1, and the receipt is redrawn. The fee is dropped
    ''' when no such entry exists.
    ''' </summary>
    Private Sub HandleNSFChargeAdded(ByVal sender As Object, ByVal e As AddedNSFChargeEventArgs)
        If cMF IsNot Nothing Then
            If cMF.ContainsKey(-1) Then
                cMF.Item(-1).Fees.AddItem(e.FeeThumb)
                UpdateReceipt()
            End If
        End If
    End Sub

End Class
