' Builds and refreshes the cashier form's receipt area from the case financial collection cMF and
' the transaction case list, and prints or defers agreement reports for partial payment, extension
' and affidavit fees. UpdateReceipt either gives each case a ucRecieptCase panel in pnlCases,
' wiring its fee events to the agreement and delayed-print handlers, or, in the initial, change
' and append modes, writes one fgCases2 row per case instead. Agreement printing runs through
' public cCase overloads that set afterPost around a fee-level overload. When the report query
' asks to delay printing and afterPost is False, a "code|CaseID" key is queued in _delayedPrints.
' CheckToPrintDelayedReports later replays and empties that queue, and
' RemoveFromDelayedPrintIfNecessary drops a key when its fee is removed.
Imports FENRIZA.Court.Business
Imports FENRIZA.Common
Imports System.Drawing.Design
Imports Infragistics.Win.UltraWinDataSource
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinSchedule
Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid
Imports System.IO.File
Imports FENRIZA.Court.Windows.frmSearch
Imports FENRIZA.Shared
Imports FENRIZALib.Conversion

Partial Public Class frmCashier2
    Inherits FENRIZA.DradaNo.FENRIZAForm


    ''' <summary>
    ''' Rebuilds the receipt view for the current Mode. It returns at once while _addingfees is set,
    ''' or when cMF is missing or has no -1 entry; the -1 key is also looked up in _MasterFinancial
    ''' at the end to decide whether the non-case header shows. Layout of the form and pnlCases
    ''' stays suspended for the whole rebuild.
    ''' </summary>
    Private Sub UpdateReceipt()
        If _addingfees Then Exit Sub
        If cMF Is Nothing OrElse cMF.ContainsKey(-1) = False Then Exit Sub
        Me.SuspendLayout()
        Me.pnlCases.SuspendLayout()

        ' With no transaction yet, the labels show ID 0 and the status "Unposted".
        If _transaction IsNot Nothing Then
            Me.lblTransactionID.Text = String.Format("TransactionID: {0}", _transaction.TransactionID)
            Me.lblStatus.Text = String.Format("Status: {0}", _transaction.Status)
        Else
            Me.lblTransactionID.Text = "TransactionID: 0"
            Me.lblStatus.Text = String.Format("Status: {0}", "Unposted")
        End If

        Dim Item As ucRecieptCase = Nothing
        Select Case Mode
            Case ReceiptMode.NonCashBail, ReceiptMode.FileReceipt
                ' bFound ends the search for a default party once one case has supplied it.
                Dim bFound As Boolean = False
                For Each caseFinancial As cCaseMasterFinancial In cMF
                    ' Panels are named by CaseID text, so a case already shown is refreshed rather
                    ' than added twice. Entries with a CaseID of zero or less, such as the -1
                    ' entry, never get a panel.
                    If 0 < caseFinancial.CaseID AndAlso Not pnlCases.Controls.ContainsKey(caseFinancial.CaseID.ToString) Then
                        Item = New ucRecieptCase(caseFinancial)
                        Item.Silent = _PostSilent
                        Item.Name = caseFinancial.CaseID.ToString
                        Item.CaseObject = GetCaseFromTransactionCases(caseFinancial.CaseID)
                        ' The fee added and removed events tie each panel to agreement printing
                        ' and to the delayed print queue.
                        AddHandler Item.RemoveCase, AddressOf RemoveCase
                        AddHandler Item.PortionAppliedChanged, AddressOf PortionAppliedChanged
                        AddHandler Item.PartialPaymentFeeAdded, AddressOf PrintPartialPaymentAgreementIfNecessary
                        AddHandler Item.ExtensionFeeAdded, AddressOf PrintExtensionAgreementIfNecessary
                        AddHandler Item.AffidavitPaymentFeeAdded, AddressOf PrintAffidavitAgreementIfNecessary
                        AddHandler Item.PartialPaymentFeeRemoved, AddressOf RemoveFromDelayedPrintIfNecessary
                        AddHandler Item.AffidavitFeeRemoved, AddressOf RemoveFromDelayedPrintIfNecessary
                        AddHandler Item.ExtensionFeeRemoved, AddressOf RemoveFromDelayedPrintIfNecessary
                        ' The panel's own CMF object is what goes into _MasterFinancial, not the
                        ' caseFinancial read from cMF.
                        _MasterFinancial.AddItem(Item.CMF)
                        Item.Dock = DockStyle.Top
                        pnlCases.Controls.Add(Item)
                        ' Among Top-docked siblings, z-order sets the stacking. Bringing each new
                        ' panel to the front docks it below those already present, so panels list
                        ' in the order they were added.
                        Item.BringToFront()
                        If caseFinancial.CaseID > 0 AndAlso bFound = False Then
                            Dim theCase As cCase = GetCaseFromTransactionCases(caseFinancial.CaseID)
                            ' The party combos are loaded whenever no party is set yet. If
                            ' DefaultTransactionParty returns Nothing, bFound stays False and the
                            ' next case gets its turn.
                            If _transactionParty Is Nothing Then 'Used to populate the From box on the dialog.
                                _transactionParty = theCase.DefaultTransactionParty
                                LoadcboFromCaseParty()
                                LoadcboOBOCasePartyID()
                                If _transactionParty IsNot Nothing Then
                                    UpdateReceiptParty(False)
                                    bFound = True
                                End If
                            End If
                            theCase = Nothing
                        End If
                    ElseIf 0 < caseFinancial.CaseID AndAlso pnlCases.Controls.ContainsKey(Convert.ToString(caseFinancial.CaseID)) Then
                        pnlCases.Controls(Convert.ToString(caseFinancial.CaseID)).Refresh()
                    End If
                Next

            Case ReceiptMode.InitialReceipt, ReceiptMode.ChangeReceipt, ReceiptMode.AppendCases

                Dim curCase As cCase = Nothing
                Dim row As C1.Win.C1FlexGrid.Row = Nothing
                ' The loop starts at index 1, so the entry at index 0 of _transactionCases never
                ' gets a financial entry or grid row here. Case Else starts at the same index.
                For i As Integer = 1 To _transactionCases.Count - 1
                    ' Progress and message events fire once per case for whatever progress form
                    ' listens.
                    RaiseEvent UpdateProgress(1)
                    curCase = _transactionCases(i)
                    RaiseEvent UpdateMessage(String.Format("Now Adding Case# {0}", curCase.CaseNumber))
                    If Not cMF.ContainsKey(curCase.CaseID) Then
                        ' A case not yet in cMF gets a new financial entry seeded from the values
                        ' imported on the case.
                        Dim caseFinancial As cCaseMasterFinancial = cMF.AddItem(New cCaseMasterFinancial(curCase, cMF.PaymentPlan, False))
                        caseFinancial.MaxAmountCanPayOnCaseSilent = curCase.ImportMaxAmountCanPay
                        caseFinancial.NonCase = curCase.ImportNonCase
                        caseFinancial.LineNumber = curCase.ImportLineNumber
                        caseFinancial.ImportPartialPaymentFeeAdded = curCase.ImportPPFeeAdded
                        If i = 0 AndAlso _transactionParty Is Nothing AndAlso _transactionCases.Count > 0 Then 'Used to populate the From box on the dialog.
                            _transactionParty = _transactionCases(0).DefaultTransactionParty
                            If _transactionParty IsNot Nothing Then
                                UpdateReceiptParty(False)
                            End If
                        End If
                    Else
                        ' For a case already in cMF, values flow the other way: cMF's amounts are
                        ' copied back onto the case. Any excess of the payable amount over the
                        ' outstanding total becomes RefundAmount; for example, a max of 150.00
                        ' with 100.00 outstanding gives 50.00. When there is no excess,
                        ' RefundAmount keeps its old value.
                        curCase.ImportMaxAmountCanPay = cMF(curCase.CaseID).MaxAmountCanPayOnCase
                        curCase.ImportNonCase = cMF(curCase.CaseID).NonCase
                        If curCase.ImportMaxAmountCanPay > curCase.CaseFees.GetTotalAmountOutstanding() Then
                            curCase.RefundAmount = curCase.ImportMaxAmountCanPay - curCase.CaseFees.GetTotalAmountOutstanding()
                        End If

                    End If
                    Try
                        ' The flag is raised only around the row writes, and Finally clears it
                        ' even if a column assignment throws.
                        mbLoadingfgCases2 = True
                        ' A result of -1 means no row carries this CaseID. Rows are therefore
                        ' never duplicated, and existing rows are left untouched.
                        If Me.FindfgCases2RowIndex(curCase.CaseID) = -1 Then
                            row = fgCases2.Rows.Add()
                            row("Line") = curCase.ImportLineNumber
                            row("CaseNumber") = curCase.CaseNumber
                            ' N2 formats with two decimals and culture group separators; for
                            ' example, 1234.5 becomes "1,234.50" under en-US.
                            row("Amount") = Format(curCase.ImportMaxAmountCanPay, "N2")
                            row("CaseID") = curCase.CaseID
                            row("NonCase") = Format(curCase.ImportNonCase, "N2")
                            row("NotApplied") = curCase.RefundAmount
                            row("Total") = 0
                            If curCase.ImportPPFeeAdded Then
                                row("PPFeeAdded") = "ADDED"
                            Else
                                row("PPFeeAdded") = ""
                            End If
                        End If
                    Finally
                        mbLoadingfgCases2 = False
                    End Try
                Next

            ' Any other mode builds panels straight from _transactionCases, using the payment plan
            ' held by cMF.
            Case Else
                For i As Integer = 1 To _transactionCases.Count - 1
                    If Not pnlCases.Controls.ContainsKey(_transactionCases(i).CaseID.ToString) Then
                        Item = New ucRecieptCase(_transactionCases(i), cMF.PaymentPlan)
                        Item.Silent = _PostSilent
                        Item.Name = _transactionCases(i).CaseID.ToString
                        AddHandler Item.RemoveCase, AddressOf RemoveCase
                        AddHandler Item.PortionAppliedChanged, AddressOf PortionAppliedChanged
                        AddHandler Item.PartialPaymentFeeAdded, AddressOf PrintPartialPaymentAgreementIfNecessary
                        AddHandler Item.ExtensionFeeAdded, AddressOf PrintExtensionAgreementIfNecessary
                        AddHandler Item.AffidavitPaymentFeeAdded, AddressOf PrintAffidavitAgreementIfNecessary
                        AddHandler Item.PartialPaymentFeeRemoved, AddressOf RemoveFromDelayedPrintIfNecessary
                        AddHandler Item.AffidavitFeeRemoved, AddressOf RemoveFromDelayedPrintIfNecessary
                        AddHandler Item.ExtensionFeeRemoved, AddressOf RemoveFromDelayedPrintIfNecessary
                        _MasterFinancial.AddItem(Item.CMF)
                        Item.Dock = DockStyle.Top
                        pnlCases.Controls.Add(Item)
                        Item.BringToFront()
                        If i = 0 AndAlso _transactionParty Is Nothing AndAlso _transactionCases.Count > 0 Then 'Used to populate the From box on the dialog.
                            _transactionParty = _transactionCases(0).DefaultTransactionParty
                            If _transactionParty IsNot Nothing Then
                                UpdateReceiptParty(False)
                            End If
                        End If
                    Else
                        ' A case that already has a panel is only refreshed.
                        pnlCases.Controls(Convert.ToString(_transactionCases(i).CaseID)).Refresh()
                    End If
                Next
        End Select
        Me.UpdateCasesInDropDown()
        ' With a single entry in _transactionCases, the loops above add nothing, so every panel
        ' left in pnlCases is torn down.
        If _transactionCases.Count = 1 Then
            Dim caseViewPanel As ucRecieptCase = Nothing 'Remove those Cases that are not in the transaction.
            Dim AllRemove As New List(Of ucRecieptCase)
            For Each ctrl As Control In pnlCases.Controls
                caseViewPanel = TryCast(ctrl, ucRecieptCase)
                If caseViewPanel IsNot Nothing Then
                    caseViewPanel.txtAmountToPay.Text = "0" 'This removes it from the PAY field.
                    RemoveHandler caseViewPanel.RemoveCase, AddressOf RemoveCase
                    RemoveHandler caseViewPanel.PartialPaymentFeeAdded, AddressOf PrintPartialPaymentAgreementIfNecessary
                    RemoveHandler caseViewPanel.AffidavitPaymentFeeAdded, AddressOf PrintAffidavitAgreementIfNecessary
                    RemoveHandler caseViewPanel.ExtensionFeeAdded, AddressOf PrintExtensionAgreementIfNecessary
                    RemoveHandler caseViewPanel.PartialPaymentFeeRemoved, AddressOf RemoveFromDelayedPrintIfNecessary
                    RemoveHandler caseViewPanel.AffidavitFeeRemoved, AddressOf RemoveFromDelayedPrintIfNecessary
                    RemoveHandler caseViewPanel.ExtensionFeeRemoved, AddressOf RemoveFromDelayedPrintIfNecessary
                    ' Panels are collected first and disposed only after removal, so the Controls
                    ' collection is not changed while it is being enumerated.
                    AllRemove.Add(caseViewPanel)
                End If
            Next
            caseViewPanel = Nothing
            ' Removing from the last index down keeps the remaining indexes valid as the
            ' collection shrinks.
            For i As Integer = pnlCases.Controls.Count - 1 To 0 Step -1
                pnlCases.Controls.RemoveAt(i)
            Next

            For Each itm As ucRecieptCase In AllRemove
                itm.Dispose()
            Next
            AllRemove.Clear()

            ' A 1x1 panel is added to SplitContainer1.Panel2, removed straight away and disposed,
            ' so it never stays on the form.
            Dim WinHolder As New System.Windows.Forms.Panel
            WinHolder.Name = "junk"
            WinHolder.Size = New Size(1, 1)
            SplitContainer1.Panel2.Controls.Add(WinHolder)
            SplitContainer1.Panel2.Controls.Remove(WinHolder)
            WinHolder.Dispose()
        End If
        ' Totals and non-case fees are recalculated after the panels settle and before layout
        ' resumes.
        Me.UpdateTotals()
        UpdateNonCaseFees()
        Me.pnlCases.ResumeLayout()
        ' The non-case header is shown only when the -1 entry of _MasterFinancial holds at least
        ' one fee.
        Me.pnlNonCaseHeader.Visible = _MasterFinancial(-1).Fees.Count > 0
        Me.UpdateMenu()
        Me.ResumeLayout()
    End Sub
    ''' <summary>
    ''' Undoes the grid branch of the fee-level partial payment printer for the current fgCases2
    ''' row. It blanks the row's PPFeeAdded cell, then sets ImportPartialPaymentFeeAdded to False on
    ''' the first cMF entry with that row's CaseID. It does nothing when the grid holds only its
    ''' fixed rows.
    ''' </summary>
    Private Sub PartialPaymentFeeRemoved()
        If fgCases2.Rows.Count <= fgCases2.Rows.Fixed Then Exit Sub
        fgCases2.Rows(fgCases2.Row)("PPFeeAdded") = String.Empty
        For Each cCase As cCaseMasterFinancial In cMF
            ' Nothing entries are skipped, and the loop stops at the first match.
            If cCase Is Nothing Then Continue For
            If cCase.CaseID = CType(fgCases2.Rows(fgCases2.Row)("CaseID"), Integer) Then
                cCase.ImportPartialPaymentFeeAdded = False
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Performs the same teardown as the single-case branch of UpdateReceipt: agreement handlers
    ''' are unhooked, panels are removed from the last index down, then disposed. It differs only in
    ''' leaving amounts untouched and in using a 1x1 Label for the brief add and remove in
    ''' SplitContainer1.Panel2.
    ''' </summary>
    Private Sub Clear_pnlCases()
        Dim AllRemove As New List(Of ucRecieptCase)
        Dim Item As ucRecieptCase = Nothing
        For Each itemObj As Control In pnlCases.Controls
            Item = TryCast(itemObj, ucRecieptCase)
            If Item IsNot Nothing Then
                RemoveHandler Item.RemoveCase, AddressOf RemoveCase
                RemoveHandler Item.PartialPaymentFeeAdded, AddressOf PrintPartialPaymentAgreementIfNecessary
                RemoveHandler Item.AffidavitPaymentFeeAdded, AddressOf PrintAffidavitAgreementIfNecessary
                RemoveHandler Item.ExtensionFeeAdded, AddressOf PrintExtensionAgreementIfNecessary
                RemoveHandler Item.PartialPaymentFeeRemoved, AddressOf RemoveFromDelayedPrintIfNecessary
                RemoveHandler Item.AffidavitFeeRemoved, AddressOf RemoveFromDelayedPrintIfNecessary
                RemoveHandler Item.ExtensionFeeRemoved, AddressOf RemoveFromDelayedPrintIfNecessary
                AllRemove.Add(Item)
            End If
        Next
        Item = Nothing
        For i As Integer = pnlCases.Controls.Count - 1 To 0 Step -1
            pnlCases.Controls.RemoveAt(i)
        Next
        For Each itm As ucRecieptCase In AllRemove
            itm.Dispose()
        Next
        AllRemove.Clear()
        Dim WinHolder As New System.Windows.Forms.Label
        WinHolder.Name = "junk"
        WinHolder.Size = New Size(1, 1)
        SplitContainer1.Panel2.Controls.Add(WinHolder)
        SplitContainer1.Panel2.Controls.Remove(WinHolder)
        WinHolder.Dispose()
    End Sub
    ''' <summary>
    ''' Builds the same "code|CaseID" key the printers queue; for example, code "PPA" with CaseID 42
    ''' gives "PPA|42". A key that is not queued, or a Nothing case, changes nothing.
    ''' </summary>
    Private Sub RemoveFromDelayedPrintIfNecessary(ByVal theCase As cCase, ByVal code As String)
        If theCase Is Nothing Then Exit Sub
        Dim str As String = String.Format("{0}|{1}", code, theCase.CaseID)
        If _delayedPrints.Contains(str) Then _delayedPrints.Remove(str)
    End Sub
    ''' <summary>
    ''' Replays queued agreement prints. frm is shown, and the progress restarted with the queue
    ''' size, only when at least one key is waiting.
    ''' </summary>
    Private Sub CheckToPrintDelayedReports(ByVal frm As frmProgress)

        Try
            Dim pieces() As String = Nothing
            Dim theCase As cCase = Nothing
            If _delayedPrints.Count > 0 Then
                RaiseEvent RestartProgress("Printing delayed Reports", _delayedPrints.Count, 0)
                frm.Show()
            End If
            ' The public cCase overloads set afterPost to True, so a delay flag on the query no
            ' longer re-queues the key. That keeps _delayedPrints unchanged while this loop
            ' enumerates it.
            For Each str As String In _delayedPrints
                RaiseEvent UpdateProgress(1)
                ' A key must split into exactly a code and a CaseID. Malformed keys, codes other
                ' than PPA, EA and AA, and cases not found among the transaction cases are
                ' skipped.
                pieces = str.Split("|".ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                If pieces.Length = 2 Then
                    theCase = GetCaseFromTransactionCases(CIntFromObj(pieces(1)))
                    If theCase IsNot Nothing Then
                        Select Case pieces(0)
                            Case "PPA"
                                Try
                                    Me.PrintPartialPaymentAgreementIfNecessary(theCase)
                                Catch ex As Exception
                                    Throw
                                End Try
                            Case "EA"
                                Try
                                    Me.PrintExtensionAgreementIfNecessary(theCase)
                                Catch ex As Exception
                                    Throw
                                End Try
                            Case "AA"
                                Try
                                    Me.PrintAffidavitAgreementIfNecessary(theCase)
                                Catch ex As Exception
                                    Throw
                                End Try
                        End Select
                    End If
                    theCase = Nothing
                End If
            Next
        Catch ex As Exception
            Throw
        Finally
            ' Finally empties the queue and hides frm on every exit. Keys left unprinted by an
            ' exception are dropped, not kept for another attempt.
            _delayedPrints.Clear()
            frm.Hide()
        End Try
    End Sub
    ''' <summary>
    ''' Finds the case's fee matching its court type's AffidavitFeeID and passes fee and case to the
    ''' two-argument overload, with afterPost True only for that call. Finally resets afterPost even
    ''' if printing throws. It does nothing for a Nothing case, a case without the fee, or a fee
    ''' lookup returning Nothing.
    ''' </summary>
    Public Sub PrintAffidavitAgreementIfNecessary(ByVal theCase As cCase)
        If Not theCase Is Nothing AndAlso theCase.CaseFees.HasAffadavitFee Then
            Dim CaseFee As cCaseFee = theCase.CaseFees.GetByFeeID(theCase.CourtType.AffidavitFeeID)
            If Not CaseFee Is Nothing Then
                Try
                    afterPost = True
                    Me.PrintAffidavitAgreementIfNecessary(CaseFee, theCase)
                Finally
                    afterPost = False
                End Try
            End If
            CaseFee = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Works like the affidavit method but for the extension fee. Because afterPost is True during
    ''' the call, the fee-level overload prints at once instead of queueing.
    ''' </summary>
    Public Sub PrintExtensionAgreementIfNecessary(ByVal theCase As cCase)
        If Not theCase Is Nothing AndAlso theCase.CaseFees.HasExtensionFee Then
            Dim CaseFee As cCaseFee = theCase.CaseFees.GetByFeeID(theCase.CourtType.ExtensionFeeID)
            If Not CaseFee Is Nothing Then
                Try
                    afterPost = True
                    Me.PrintExtensionAgreementIfNecessary(CaseFee)
                Finally
                    afterPost = False
                End Try
            End If
            CaseFee = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Works like the affidavit method but for the partial payment fee. The fee-level overload can
    ''' still only flag the current grid row, without printing, when fgCases2 holds data rows.
    ''' </summary>
    Public Sub PrintPartialPaymentAgreementIfNecessary(ByVal theCase As cCase)
        If Not theCase Is Nothing AndAlso theCase.CaseFees.HasPartialPaymentFee Then
            Dim CaseFee As cCaseFee = theCase.CaseFees.GetByFeeID(theCase.CourtType.PartialPaymentFeeID)
            If Not CaseFee Is Nothing Then
                Try
                    afterPost = True
                    Me.PrintPartialPaymentAgreementIfNecessary(CaseFee)
                Finally
                    afterPost = False
                End Try
            End If
            CaseFee = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Has two behaviours. When fgCases2 holds data rows, it marks the current row "ADDED" and
    ''' flags the matching cMF entry, printing nothing. Otherwise it resolves the agreement query,
    ''' then either queues the print or sends the report to the screen.
    ''' </summary>
    Private Sub PrintPartialPaymentAgreementIfNecessary(ByVal pCaseFee As cCaseFee)
        Dim theCase As cCase
        Dim SpecialUseCode As Int16
        Dim query As cQuery
        Try
            If fgCases2.Rows.Count > fgCases2.Rows.Fixed Then
                fgCases2.Rows(fgCases2.Row)("PPFeeAdded") = "ADDED"
                For Each cCase As cCaseMasterFinancial In cMF
                    If cCase Is Nothing Then Continue For
                    If cCase.CaseID = CType(fgCases2.Rows(fgCases2.Row)("CaseID"), Integer) Then
                        cCase.ImportPartialPaymentFeeAdded = True
                        Exit For
                    End If
                Next
                ' Leaving from inside Try still runs Finally, so the cursor and PaymentPlanID are
                ' reset on this path too.
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            theCase = GetCaseFromTransactionCases(pCaseFee.CaseID)
            ' A fee whose case is not among the transaction cases prints nothing.
            If theCase Is Nothing Then Exit Sub
            ' The special use code is looked up by description in QuerySpecialUseCodes. A positive
            ' code picks the court type's query. Otherwise the query keyed
            ' "PartialPaymentAgreement" of type "Report" is used, and if neither lookup finds a
            ' query, nothing prints.
            SpecialUseCode = CInt16FromObj(Globals.Lookups.GetCodeFromDescription("PARTIALPAYMENTAGREEMENT", "QuerySpecialUseCodes"))
            query = Nothing
            If SpecialUseCode > 0 Then 'first we want to use a special Report defined by the SpecialUseCode in QS setup (corresponds to the query name in the Filing_Report_Queries form.
                query = Globals.Queries.GetByCourtTypeSpecialUseCode(theCase.CourtTypeID, SpecialUseCode)
            Else 'should never be here. 
                query = Globals.Queries.GetByQueryKeyQueryType("PartialPaymentAgreement", "Report")
            End If
            If Not query Is Nothing Then
                ' The key is added once per case, however often the fee is added.
                ' CheckToPrintDelayedReports later prints it through the public overload.
                If query.DelayPrintingUntilAfterPost AndAlso Not afterPost Then    'Added to delay printing until after the post is successful.
                    Dim str As String = String.Format("{0}|{1}", "PPA", theCase.CaseID)
                    If Not _delayedPrints.Contains(str) Then _delayedPrints.Add(str)
                    query = Nothing
                    Exit Sub
                End If
                ' The report gets three base items: the case; the first defendant's DEF case
                ' party, which stays Nothing when that party is not on the case; and the current
                ' user's party, loaded fresh and passed with True.
                Dim theReport As IReport = bReport.CreateReport(query)
                Dim defParty As cCaseParty = Nothing
                If theCase.CaseParties.ContainsPartyID(theCase.FirstDefendantID) Then
                    defParty = theCase.CaseParties.GetByPartyIDCasePartyType(theCase.FirstDefendantID, "DEF")
                End If
                Dim theAtty As cParty = New cParty(Database, Globals)
                theAtty.Load(Database.CurrentUser.PartyID)
                theReport.AddBaseItem(theCase.ToBaseItem, False)
                theReport.AddBaseItem(defParty, False)
                theReport.AddBaseItem(theAtty.ToBaseItem, True)
                ' Printer name "screen" is set before the report is handed to Printing.Print.
                theReport.PrinterName = "screen"
                FENRIZA.Court.Windows.Printing.Print(theReport, theCase, Nothing, True, Nothing, False)
                query = Nothing
                theCase = Nothing
                theAtty = Nothing
            End If
        Finally
            ' Cursor and PaymentPlanID are reset on every exit, including queueing, a missing case
            ' and the grid-only path.
            Me.Cursor = Cursors.Default
            Me.PaymentPlanID = 0
        End Try
    End Sub
    ''' <summary>
    ''' Follows the same query lookup, delay queueing and report assembly as the partial payment
    ''' printer, but without the grid branch. The defendant comes from FirstDefendantCaseParty, and
    ''' the fallback query key is "ExtensionAgreement".
    ''' </summary>
    Private Sub PrintExtensionAgreementIfNecessary(ByVal pCaseFee As cCaseFee)
        Dim theCase As cCase
        Dim SpecialUseCode As Int16
        Dim query As cQuery = Nothing
        Try
            Me.Cursor = Cursors.WaitCursor
            theCase = GetCaseFromTransactionCases(pCaseFee.CaseID)
            If theCase Is Nothing Then Exit Sub
            SpecialUseCode = CInt16FromObj(Globals.Lookups.GetCodeFromDescription("EXTENSIONAGREEMENT", "QuerySpecialUseCodes"))
            If SpecialUseCode > 0 Then 'first we want to use a special Report defined by the SpecialUseCode in QS setup (corresponds to the query name in the Filing_Report_Queries form.
                query = Globals.Queries.GetByCourtTypeSpecialUseCode(theCase.CourtTypeID, SpecialUseCode)
            Else 'should never be here. 
                query = Globals.Queries.GetByQueryKeyQueryType("ExtensionAgreement", "Report")
            End If
            If Not query Is Nothing Then
                ' A delayed extension print is queued as "EA|CaseID", added at most once.
                If query.DelayPrintingUntilAfterPost AndAlso Not afterPost Then    'Added to delay printing until after the post is successful.
                    Dim str As String = String.Format("{0}|{1}", "EA", theCase.CaseID)
                    If Not _delayedPrints.Contains(str) Then _delayedPrints.Add(str)
                    query = Nothing
                    Exit Sub
                End If
                Dim theReport As IReport = bReport.CreateReport(query)
                Dim defParty As cCaseParty = Nothing
                If theCase.CaseParties.ContainsPartyID(theCase.FirstDefendantID) Then
                    defParty = theCase.FirstDefendantCaseParty
                End If
                Dim theAtty As cParty = New cParty(Database, Globals)
                theAtty.Load(Database.CurrentUser.PartyID)
                theReport.AddBaseItem(theCase.ToBaseItem, False)
                theReport.AddBaseItem(defParty, False)
                theReport.AddBaseItem(theAtty.ToBaseItem, True)
                theReport.PrinterName = "screen"
                FENRIZA.Court.Windows.Printing.Print(theReport, theCase, Nothing, True, Nothing, False)
                query = Nothing
                theCase = Nothing
                theAtty = Nothing
            End If
        Finally
            ' Cursor and PaymentPlanID are reset here on every path, including the early exit for
            ' a missing case.
            Me.Cursor = Cursors.Default
            Me.PaymentPlanID = 0
        End Try
    End Sub
End Class
