' Posts receipt dockets for each case touched by a cashier transaction. For each case ID it looks
' up the case in the transaction's cases or, failing that, in the case-bond cases. It may then
' auto-dispose or redispose the case, and it clears D6 compliance items when this receipt fully
' paid the D6 late fee. Finally it creates or reuses a receipt docket. In receipt-scanning modes
' the receipt report is rendered to a PDF and attached to the docket; otherwise the docket is
' appended to the caller's list. The work relies on form state (_transaction, _PostSilent, Mode,
' _reportStream, the progress events) and creates one report object that the inner Finally
' disposes.
Imports System.IO
Imports CourtGlobal
Imports FENRIZA.CitationScanTransmitterInternal
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Windows.Reporting

Partial Public Class frmCashier2
    Inherits FENRIZA.DradaNo.FENRIZAForm

#Region "Memeber Variables"

#End Region

#Region "Properties And Events"

#End Region

#Region "Create Case Dockets"

    ''' <summary>
    ''' The caller's list is appended to, not replaced, so it must already exist in non-scanning
    ''' modes. Errors inside the per-case loop are reported as a docket-linking failure and stop the
    ''' remaining cases; anything else reaches ShowError.
    ''' </summary>
    Private Sub CreateCaseDockets(ByVal plistCaseIDs As List(Of Integer), ByRef plistCaseDockets As List(Of cCaseDocket), ByVal pfrmProgress As frmProgress)
        Try
            Dim lCase As cCase = Nothing
            Dim lCaseDocket As cCaseDocket = Nothing
            Dim ldocument As cDocument = Nothing
            Dim lCurrentDocket As cCaseDocket = Nothing
            Dim lNumberOfCases As Integer = 0
            Dim lIsCaseBondCaseForReceipt As Boolean = False

            ' A null or empty ID list leaves the count at zero, so no report is built and the
            ' progress form is never shown.
            If (Not plistCaseIDs Is Nothing) AndAlso plistCaseIDs.Count > 0 Then lNumberOfCases = plistCaseIDs.Count

            If lNumberOfCases > 0 Then
                Dim reporting As IReport = Nothing
                Try

                    ' The case-specific receipt query is preferred, with the generic Receipt query
                    ' as fallback. If neither exists, the next line throws and the inner Catch
                    ' reports it before any case is processed.
                    Dim lQuery As cQuery = Globals.Queries.GetByQueryKeyQueryType("ReceiptByCaseID", "Report")
                    If (lQuery Is Nothing) Then lQuery = Globals.Queries.GetByQueryKeyQueryType("Receipt", "Report")

                    ' Transaction fields are loaded once up front; per-case fields are layered on
                    ' top later, just before each refill of the report.
                    lQuery.LoadQueryFieldsFromItem(_transaction.ToBaseItem)

                    ' Counts only positive IDs, including ones skipped later because no case was
                    ' found. With IDs {5, 0, 7}, the total shown is 3 while the actions run 1 and
                    ' 2.
                    Dim lactionNumber As Integer = 0

                    ' The progress maximum is the full list count, so non-positive IDs leave the
                    ' bar short of its end.
                    RaiseEvent RestartProgress(String.Format("Creating Dockets For {0} Cases...", lNumberOfCases), lNumberOfCases, 0)
                    pfrmProgress.Show()
                    ' Lets the progress form paint before the long loop starts.
                    Application.DoEvents()

                    For Each i As Integer In plistCaseIDs
                        If i > 0 Then

                            lactionNumber += 1

                            ' Reset on every pass and set only when the case came from the
                            ' case-bond list. That decides both the docket lookup and which amount
                            ' goes into the docket text.
                            lIsCaseBondCaseForReceipt = False
                            lCase = GetCaseFromTransactionCases(i)
                            If lCase Is Nothing Then
                                lIsCaseBondCaseForReceipt = True
                                lCase = GetCaseFromCaseBondCases(i)
                            End If
                            If lCase Is Nothing Then
                                lIsCaseBondCaseForReceipt = False
                                Continue For
                            End If

                            ' Every disposal branch below decides on
                            ' GetTotalAssessedAmountOutstanding, so fees are refreshed first.
                            lCase.RefreshCaseFees()
                            ' Suppresses the D6 clearance step. It is set after an AutoDisposeCase
                            ' call returns in the open-case branches, and set as soon as the user
                            ' confirms a redispose.
                            Dim lclosedByAutoDisposeTransaction As Boolean = False
                            ' Disposal is only considered when the user holds the AutoDisposeCase
                            ' right and the case reports it can be auto-disposed; otherwise the
                            ' case goes straight to the D6 step and docket creation.
                            If Database.CurrentUser.Rights.CanAccess("AutoDisposeCase") AndAlso lCase.CanAutoDispose Then
                                If Not lCase.IsClosed Then
                                    ' Stays None unless a prompt is shown, and is shared with the
                                    ' partial-payment-fee branch so the user is asked at most once
                                    ' per case. With a zero balance and a No answer, that later
                                    ' branch neither asks again nor disposes.
                                    Dim lDialogResult As System.Windows.Forms.DialogResult = System.Windows.Forms.DialogResult.None
                                    If lCase.CaseFees.GetTotalAssessedAmountOutstanding = 0 Then
                                        ' Silent posting skips the prompt and behaves as if the
                                        ' user answered Yes.
                                        lDialogResult = If(_PostSilent, System.Windows.Forms.DialogResult.Yes, MessageBox.Show("Are you sure you want to close case " & lCase.ToString() & "?", "Close Case?", MessageBoxButtons.YesNo, MessageBoxIcon.Question))
                                        If lDialogResult = System.Windows.Forms.DialogResult.Yes Then
                                            ' Captured before disposal so that report headers
                                            ' created by the disposal, with CreateDate at or after
                                            ' this time, are picked up for printing.
                                            Dim ldisposeDateTime As DateTime = Globals.Database.GetCurrentDateTime
                                            Try
                                                ' A disposal error is reported, and the case then
                                                ' does not count as closed, so the D6 clearance
                                                ' step below still runs.
                                                lCase.AutoDisposeCase(True, False, _AutoDispositionType)
                                                lclosedByAutoDisposeTransaction = True
                                            Catch ex As Exception
                                                If Not _PostSilent Then ShowError(ex) Else LogMessage(ex.Message, ex, TraceEventType.[Error], False)
                                            End Try
                                            ' Report printing errors are swallowed, so docket
                                            ' creation for the case always continues.
                                            Try

                                                'PRINT REPORTS
                                                If Not _PostSilent AndAlso lCase.QuerySaveHeaders.Count > 0 Then
                                                    'PRINT REPORTS
                                                    Dim lQuerySaveHeader As cQuerySaveHeader = Nothing
                                                    ' Collects the case at most once, for the report
                                                    ' form that prints the chosen headers.
                                                    Dim lcases As New cCases(Database, Globals)
                                                    Dim lquerySaveHeaders As New List(Of cQuerySaveHeader)
                                                    ' Walks the headers from last index to first and
                                                    ' keeps those that are not in Current finalize
                                                    ' status or were created since the disposal started.
                                                    For lindex As Integer = lCase.QuerySaveHeaders.Count - 1 To 0 Step -1
                                                        lQuerySaveHeader = lCase.QuerySaveHeaders.Items(lindex)
                                                        If lQuerySaveHeader.FinalizeStatus <> eFinalizeStatusType.Current OrElse
                                                         lQuerySaveHeader.CreateDate >= ldisposeDateTime Then
                                                            lquerySaveHeaders.Add(lQuerySaveHeader)
                                                            If Not lcases.Contains(lCase) Then
                                                                lcases.Add(lCase)
                                                            End If
                                                        End If
                                                    Next
                                                    If lquerySaveHeaders.Count > 0 Then
                                                        ' The report form is shown modally and disposed
                                                        ' before the case collection is disposed.
                                                        Dim lfrmReport As New frmReport(lquerySaveHeaders.ToArray, lcases)
                                                        lfrmReport.ShowDialog()
                                                        lfrmReport.Dispose()
                                                    End If
                                                    lcases.Dispose()
                                                    lcases = Nothing
                                                End If
                                            Catch ex As Exception
                                            End Try
                                        End If
                                    ElseIf lCase.CaseFees.GetTotalAssessedAmountOutstanding > 0 AndAlso _paymentPlanAdded Then
                                        ' When a balance remains but a payment plan was added in
                                        ' this transaction, the first court-type auto-disposition
                                        ' whose type matches paymentplan, ignoring case, is used.
                                        Dim lAutoDisposition As cAutoDisposition = lCase.CourtType.AutoDispositions.Where(Function(x) x.AutoDispositionType.ToLower = "paymentplan").FirstOrDefault
                                        ' Disposal happens only if the disposition's conditional
                                        ' compares pass against this case.
                                        If Not lAutoDisposition Is Nothing AndAlso lAutoDisposition.CheckConditionalCompares(lCase, lCase) Then
                                            lDialogResult = If(_PostSilent, System.Windows.Forms.DialogResult.Yes, MessageBox.Show("Are you sure you want to close case " & lCase.ToString() & "?", "Close Case?", MessageBoxButtons.YesNo, MessageBoxIcon.Question))
                                            If lDialogResult = System.Windows.Forms.DialogResult.Yes Then
                                                If Not lAutoDisposition Is Nothing Then
                                                    Try
                                                        ' Unlike the zero-balance branch, the first argument
                                                        ' is False and the disposition type comes from the
                                                        ' matched record.
                                                        lCase.AutoDisposeCase(False, False, lAutoDisposition.AutoDispositionType)
                                                        lclosedByAutoDisposeTransaction = True
                                                    Catch ex As Exception
                                                        If Not _PostSilent Then ShowError(ex) Else LogMessage(ex.Message, ex, TraceEventType.[Error], False)
                                                    End Try
                                                End If
                                                lAutoDisposition = Nothing
                                            End If
                                        End If
                                    End If
                                    ' Runs after either branch above, whatever they decided, for
                                    ' any open case whose court type names a partial payment fee.
                                    If lCase.CourtType.PartialPaymentFeeID > 0 Then
                                        ' Requires at least one fee on the case with the court
                                        ' type's partial payment fee ID before the paymentplanfee
                                        ' disposition is looked up.
                                        If lCase.CaseFees.Where(Function(x) x.FeeID = lCase.CourtType.PartialPaymentFeeID).Count > 0 Then
                                            Dim lAutoDisposition As cAutoDisposition = lCase.CourtType.AutoDispositions.Where(Function(x) x.AutoDispositionType.ToLower = "paymentplanfee").FirstOrDefault
                                            If Not lAutoDisposition Is Nothing AndAlso lAutoDisposition.CheckConditionalCompares(lCase, lCase) Then
                                                ' Reuses an earlier answer from this case instead of
                                                ' prompting again.
                                                If lDialogResult = System.Windows.Forms.DialogResult.None Then
                                                    lDialogResult = If(_PostSilent, System.Windows.Forms.DialogResult.Yes, MessageBox.Show("Are you sure you want to close case " & lCase.ToString() & "?", "Close Case?", MessageBoxButtons.YesNo, MessageBoxIcon.Question))
                                                End If
                                                If lDialogResult = System.Windows.Forms.DialogResult.Yes Then
                                                    Try
                                                        lCase.AutoDisposeCase(False, False, lAutoDisposition.AutoDispositionType)
                                                        lclosedByAutoDisposeTransaction = True
                                                    Catch ex As Exception
                                                        If Not _PostSilent Then ShowError(ex) Else LogMessage(ex.Message, ex, TraceEventType.[Error], False)
                                                    End Try
                                                End If
                                                lAutoDisposition = Nothing
                                            End If
                                        End If
                                    End If
                                ElseIf lCase.IsClosed AndAlso lCase.CaseFees.GetTotalAssessedAmountOutstanding = 0 Then
                                    ' OrElse short-circuits, so silent posting never shows the
                                    ' redispose prompt.
                                    If _PostSilent OrElse MessageBox.Show("Are you sure you want to redispose case " & lCase.ToString() & "?", "Redispose Case?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                                        Dim ldisposeDateTime As DateTime = Globals.Database.GetCurrentDateTime
                                        lclosedByAutoDisposeTransaction = True
                                        Try
                                            ' Called without a disposition type; any exception it
                                            ' raises is discarded.
                                            lCase.AutoDisposeCase(True, False)
                                        Catch ex As Exception
                                        End Try
                                        Try
                                            'PRINT REPORTS
                                            If Not _PostSilent AndAlso lCase.QuerySaveHeaders.Count > 0 Then
                                                'PRINT REPORTS
                                                Dim lQuerySaveHeader As cQuerySaveHeader = Nothing
                                                Dim lcases As New cCases(Database, Globals)
                                                Dim lquerySaveHeaders As New List(Of cQuerySaveHeader)

                                                ' Same header selection as in the close branch,
                                                ' measured against the redispose start time.
                                                For lindex As Integer = lCase.QuerySaveHeaders.Count - 1 To 0 Step -1
                                                    lQuerySaveHeader = lCase.QuerySaveHeaders.Items(lindex)
                                                    If lQuerySaveHeader.FinalizeStatus <> eFinalizeStatusType.Current OrElse
                                                         lQuerySaveHeader.CreateDate >= ldisposeDateTime Then
                                                        lquerySaveHeaders.Add(lQuerySaveHeader)
                                                        If Not lcases.Contains(lCase) Then
                                                            lcases.Add(lCase)
                                                        End If
                                                    End If
                                                Next
                                                If lquerySaveHeaders.Count > 0 Then
                                                    Dim lfrmReport As New frmReport(lquerySaveHeaders.ToArray, lcases)
                                                    lfrmReport.ShowDialog()
                                                    lfrmReport.Dispose()
                                                End If
                                                lcases.Dispose()
                                                lcases = Nothing
                                            End If
                                        Catch ex As Exception
                                        End Try
                                    End If
                                End If
                            End If
                            ' Failures here are swallowed so the receipt docket is still created.
                            ' The step is skipped for cases flagged as disposed above and for
                            ' court types without a D6 late fee.
                            Try
                                If lclosedByAutoDisposeTransaction = False AndAlso lCase.CourtType.D6LateFeeID > 0 Then
                                    Dim lhasD6LateFee As Boolean = False
                                    ' Looks for a D6 late fee that now has nothing outstanding and
                                    ' that this transaction paid a positive amount on. Example: a
                                    ' 25.00 late fee paid 25.00 on this receipt leaves 0
                                    ' outstanding with a detail of 25.00, so it matches.
                                    For Each lcasefee As cCaseFee In lCase.CaseFees
                                        'Late fee was paid compelety, so remove compliance clearance
                                        If lcasefee.FeeID = lCase.CourtType.D6LateFeeID AndAlso lcasefee.AmountOutstanding = 0 AndAlso
                                            _transaction.TransactionDetails.GetByCaseFeeID(lcasefee.CaseFeeID) IsNot Nothing AndAlso
                                            _transaction.TransactionDetails.GetByCaseFeeID(lcasefee.CaseFeeID).AmountPaid > 0 AndAlso
                                            lcasefee.AmountOutstanding = 0 Then
                                            lhasD6LateFee = True
                                            Exit For
                                        End If
                                    Next
                                    'Has D6 Late Fee
                                    If lhasD6LateFee Then
                                        ' Takes a list of the clearance-type compliance items with
                                        ' a nonzero D6 action before the loop changes and saves
                                        ' them.
                                        For Each lcasecompliance As cCaseCompliance In lCase.CaseCompliances.Where(Function(x) x.TCATSD6Action > 0 AndAlso x.ComplianceActionIsClearanceType).ToList
                                            ' The clearance form prints once per matching item
                                            ' with action 2 or higher, complete or not, so two
                                            ' such items print it twice.
                                            If lcasecompliance.TCATSD6Action >= 2 Then
                                                lCase.PrintD6ClearanceForm()
                                            End If
                                            ' Only incomplete items are stamped with the current
                                            ' time, marked Cleared_Automatic and saved.
                                            If Not lcasecompliance.Complete Then
                                                lcasecompliance.Complete = True
                                                lcasecompliance.CompleteDate = Globals.Database.GetCurrentDateTime
                                                lcasecompliance.TCATSD6Action = eTCATSD6ActionType.Cleared_Automatic
                                                lcasecompliance.Save()
                                            End If
                                        Next
                                    End If
                                End If
                            Catch ex As Exception

                            End Try
                            'Create case docket
                            RaiseEvent UpdateProgress(1)
                            ' The case cannot be Nothing here, because cases not found in either
                            ' list were skipped with Continue For.
                            RaiseEvent UpdateMessage(String.Format("Creating Docket For Case# {0} ({1} of {2})...", lCase.CaseNumber, lactionNumber, lNumberOfCases))
                            If Not lCase Is Nothing Then
                                Dim lhasExistingDocket As Boolean = False
                                ' Case-bond cases reuse the Receipt auto docket tied to the bond
                                ' of the transaction's first detail when one exists; other cases
                                ' always get a new docket.
                                If lIsCaseBondCaseForReceipt Then
                                    lCaseDocket = lCase.CaseDockets.FindAutoDocket(lCase.CaseBonds.GetByCaseBondID(_transaction.TransactionDetails(0).CaseBondID), "Receipt")
                                    If lCaseDocket Is Nothing Then
                                        lCaseDocket = lCase.CaseDockets.CreateNew()
                                    Else
                                        lhasExistingDocket = True
                                    End If
                                Else
                                    lCaseDocket = lCase.CaseDockets.CreateNew()
                                End If
                                ' Kept outside the loop so the error handler can name the case of
                                ' the docket being worked on.
                                lCurrentDocket = lCaseDocket

                                'Create Transaction Docket
                                With lCaseDocket
                                    .DocketIcon = eDocketIconType.MouseIcon
                                    ' If the RECEIPT docket code is missing, this throws and the
                                    ' inner Catch ends the loop for all remaining cases.
                                    .DocketCodeID = Globals.DocketCodes.GetByDocketCode("RECEIPT").DocketCodeID
                                    If _transaction.eStatus = eTransactionStatus.Modified Then
                                        ' Format slots are {0} amount, {1} receipt number and {2}
                                        ' optional refund. Modified receipts use this case's
                                        ' TotalApplied; for 150 applied on receipt 1234 with no
                                        ' refund, the text is RECEIPT # 1234 MODIFIED: PAYMENT
                                        ' $150.00 with a trailing space.
                                        .DocketText = String.Format("RECEIPT # {1} MODIFIED: PAYMENT ${0} {2}", Format(cMF.Item(lCase.CaseID).TotalApplied, "N"),
                                                                    _transaction.ReceiptNumber, If(_transaction.RefundAmount > 0, String.Format("  REFUND ${0}", Format(_transaction.RefundAmount, "N")), ""))
                                    ElseIf lIsCaseBondCaseForReceipt Then
                                        ' Bond cases take TotalApplied from the cMF entry keyed -1
                                        ' rather than the case's own entry.
                                        .DocketText = String.Format("PAYMENT ${0} {2} RECEIPT #{1}", Format(cMF.Item(-1).TotalApplied, "N"),
                                                                    _transaction.ReceiptNumber, If(_transaction.RefundAmount > 0, String.Format(" REFUND ${0} ", Format(_transaction.RefundAmount, "N")), ""))
                                    Else
                                        ' Regular cases use TotalPaidOnCase. For 150 on receipt
                                        ' 1234 with no refund, the text is PAYMENT $150.00
                                        ' RECEIPT #1234, with two spaces where the refund slot is
                                        ' empty.
                                        .DocketText = String.Format("PAYMENT ${0} {2} RECEIPT #{1}", Format(cMF.Item(lCase.CaseID).TotalPaidOnCase, "N"),
                                                                    _transaction.ReceiptNumber, If(_transaction.RefundAmount > 0, String.Format(" REFUND ${0} ", Format(_transaction.RefundAmount, "N")), ""))
                                    End If
                                    .DocketDate = Database.GetCurrentDateTime
                                    .CaseID = lCase.CaseID
                                    If lhasExistingDocket Then
                                        ' Only a reused docket is renumbered, from its new docket
                                        ' date and its own ID.
                                        .DocketSequenceNumber = lCase.CaseDockets.NextSequenceNumber(.DocketDate, .CaseDocketID)
                                    End If
                                    .SourceTableName = "tblTransaction"
                                    ' Links the docket back to the transaction row that produced
                                    ' it.
                                    .SourceTableID = _transaction.TransactionID

                                    ' Saved before any document is attached; the document takes
                                    ' CaseDocketID as its source ID.
                                    .Save()

                                    ' Scanning modes attach the rendered receipt to the docket
                                    ' instead of handing the docket back to the caller.
                                    If Mode = ReceiptMode.TransactionReceiptScanning OrElse Mode = ReceiptMode.TransactionReceiptScanningModify Then
                                        If reporting Is Nothing Then
                                            ' Built lazily on the first scanned case and reused
                                            ' for every later one; the inner Finally disposes it.
                                            reporting = bReport.CreateReport(lQuery)
                                        End If

                                        ' The docket's document count is raised before the receipt
                                        ' image is added.
                                        lCaseDocket.DocumentCount += 1
                                        ' This case's fields are loaded over the transaction
                                        ' fields before the report is refilled, so each PDF
                                        ' reflects its own case.
                                        lQuery.LoadQueryFieldsFromItem(lCase.ToBaseItem)
                                        reporting.RefillReport()
                                        ' Held in the form-level field so the Finally block can
                                        ' dispose it if a later step throws.
                                        _reportStream = reporting.ExportToStream(IReport.ExportFormatType.PortableDocFormat)

                                        ' The new document is saved once before its fields are
                                        ' filled, then saved again with the image.
                                        ldocument = .Documents(0).CreateNew()
                                        ldocument.Save()
                                        With ldocument
                                            .SourceTableName = "tblCaseDocket"
                                            .SourceTableID = lCaseDocket.CaseDocketID

                                            .DocumentExtension = "pdf"
                                            .DocumentSequence = 1
                                            ' The page sequence is taken from the size of the
                                            ' docket's first document collection.
                                            .PageSequence = lCaseDocket.Documents(0).Count()
                                            If _reportStream IsNot Nothing Then
                                                ' Rewound so SaveImage reads the PDF from its first
                                                ' byte.
                                                _reportStream.Position = 0
                                                .SaveImage(_reportStream)
                                            End If

                                            .Save()
                                        End With
                                        ' Disposed and cleared for each case, so the Finally block
                                        ' does not touch a stream that is already closed.
                                        If _reportStream IsNot Nothing Then _reportStream.Dispose()
                                        _reportStream = Nothing

                                        ldocument = Nothing
                                    Else
                                        ' In non-scanning modes the docket goes back to the caller
                                        ' through the ByRef list.
                                        plistCaseDockets.Add(lCaseDocket)
                                    End If

                                    ' The icon is recomputed after the docket's documents and
                                    ' count may have changed.
                                    lCaseDocket.SetDocketIcon()
                                    lCaseDocket = Nothing
                                End With
                            End If
                        End If
                    Next
                    lQuery = Nothing
                Catch ex As Exception
                    ' The case number appears in the message only when the docket's parent chain
                    ' up to the case is available.
                    If Not lCurrentDocket Is Nothing AndAlso Not lCurrentDocket.ParentCaseDockets Is Nothing AndAlso Not lCurrentDocket.ParentCaseDockets.ParentCase Is Nothing Then
                        If Not _PostSilent Then DisplayCourtException("Failed to link receipt to docket", "Failed to attach the receipt image to docket on case # " & lCurrentDocket.ParentCaseDockets.ParentCase.CaseNumber)
                    Else
                        If Not _PostSilent Then DisplayCourtException("Failed to link receipt to docket", "Failed to attach the receipt image to docket.")
                    End If
                    ' Logged even in silent posting, where no message is shown.
                    LogMessage(ex.Message, ex, TraceEventType.[Error], False)
                Finally
                    ' Runs whether the loop finished or failed, releasing the shared report and
                    ' any stream left open mid-case.
                    If Not reporting Is Nothing Then reporting.Dispose()
                    If _reportStream IsNot Nothing Then _reportStream.Dispose()
                    _reportStream = Nothing
                End Try
                ' Reached after both a completed loop and a handled failure, so the progress form
                ' is hidden in either case.
                pfrmProgress.Hide()
                lCurrentDocket = Nothing
            End If
        Catch lException As Exception
            ShowError(lException)
        End Try
    End Sub

    ''' <summary>
    ''' Linear search of the transaction's cases, skipping null entries. It returns the first case
    ''' with the ID, or Nothing, which sends the caller to the case-bond list.
    ''' </summary>
    Private Function GetCaseFromTransactionCases(ByVal pCaseID As Integer) As cCase
        For Each lCase As cCase In _transactionCases
            If Not lCase Is Nothing AndAlso lCase.CaseID = pCaseID Then
                Return lCase
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Same search over the case-bond cases. A hit here makes the caller treat the receipt as a
    ''' bond payment for docket lookup and docket text.
    ''' </summary>
    Private Function GetCaseFromCaseBondCases(ByVal pCaseID As Integer) As cCase
        For Each lCase As cCase In listCaseBondCases
            If Not lCase Is Nothing AndAlso lCase.CaseID = pCaseID Then
                Return lCase
            End If
        Next
        Return Nothing
    End Function

#End Region


End Class
