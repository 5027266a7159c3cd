' Posts cashier receipts, applies statute fees and imports officer availability for the selected,
' visible rows of the case list grid fgList. Each routine walks the grid rows and works only on
' rows that are selected and visible. Each reads its inputs from named grid columns and checks
' first whether the optional columns exist. The posting routine opens each row's case through
' Globals and drives a hidden frmCashier2 to build and post the transaction, then writes the
' results back into the row. The schedule import checks each row's times with GetTimeString,
' inserts the availability through a stored procedure, and deletes the imported OfficerSchedule
' rows.
Imports FENRIZA.Utilities
Imports FENRIZALib
Imports System.Data.SqlClient
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.BaseBusiness

Partial Public Class frmCaseInformation
    Inherits FENRIZA.DradaNo.FENRIZAForm

    ''' <summary>
    ''' Builds and posts one cashier transaction per selected row. Case fees are added to the case
    ''' first, then a hidden frmCashier2 takes the payment, non-case fees, party, payment option and
    ''' comments, and posts. A row that throws is counted and logged, and the loop moves on to the
    ''' next row, so one bad row does not stop the batch.
    ''' </summary>
    Private Sub PostTransactionsInList(Optional AutoPost As Boolean = False)
        ' AutoPost skips both the confirmation prompt and the completion message at the end, so
        ' the routine can run without the user.
        If AutoPost OrElse MessageBox.Show("Post receipt for all selected payments?", "Are you sure?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ' Counts only rows whose own Try block threw; rows skipped as already posted are not
            ' counted.
            Dim failedRows As Integer = 0
            Try
                Application.UseWaitCursor = True
                ' DoEvents lets the wait cursor appear before the long loop holds the UI thread.
                Application.DoEvents()
                ' Disabling the grid stops the user from changing the selection or cells while
                ' rows are read and written back.
                fgList.Enabled = False

                Dim tCase As cCase = Nothing
                Dim r As C1.Win.C1FlexGrid.Row
                Dim tPaymentTypeID As Integer = 0
                Dim tPaymentAmount As Decimal = 0
                Dim tRefNumb As String = String.Empty
                Dim tFee As cFee = Nothing
                Dim tCF As cCaseFee = Nothing

                ' Starts at 1, so row 0, the grid's fixed header row, is never processed.
                For X As Integer = 1 To fgList.Rows.Count - 1
                    r = fgList.Rows(X)
                    ' The CaseID column check is the same for every row; without that column
                    ' nothing is posted.
                    If r.Selected AndAlso r.IsVisible AndAlso fgList.Cols.Contains("CaseID") Then
                        Try
                            tCase = Nothing
                            If CIntFromObj(r("CaseID")) > 0 Then
                                ' A CaseID of zero or less leaves tCase as Nothing, and then the
                                ' payment option block is skipped.
                                tCase = Globals.OpenGlobalCase(CIntFromObj(r("CaseID")))
                            End If
                            ' Continue For inside the Try still runs the Finally below, which
                            ' closes the case just opened.
                            If fgList.Cols.Contains("TransactionID") AndAlso CIntFromObj(r("TransactionID")) > 0 Then
                                'this one was already posted
                                Continue For
                            End If

                            Dim tPaymentPlanID As Integer = 0
                            ' The plan ID stays 0 unless the row names a positive one. The same
                            ' value is passed to frmCashier2 and used to attach new case fees.
                            If fgList.Cols.Contains("PaymentPlanID") AndAlso CIntFromObj(r("PaymentPlanID")) > 0 Then
                                tPaymentPlanID = CIntFromObj(r("PaymentPlanID"))
                            End If
                            'handle add fee codes first... then payments, statute fees and waive fees
                            For Each c As C1.Win.C1FlexGrid.Column In fgList.Cols
                                ' Every column whose name starts with AddFeeCode and whose cell is
                                ' not blank adds one fee, so a row can add several fees.
                                If c.Name.StartsWith("AddFeeCode") AndAlso If(r(c.Name), "").ToString.Trim.Length > 0 Then
                                    ' A code that the fee lookup does not find is skipped without
                                    ' an error.
                                    tFee = Globals.Fees.GetByFeeCode(If(r(c.Name), "").ToString)
                                    If tFee IsNot Nothing Then
                                        tCF = tCase.CaseFees.CreateNew
                                        tCF.FeeID = tFee.FeeID
                                        ' A column named for the fee code takes precedence over
                                        ' the generic SetTotalFee column. For a fee with code ABC,
                                        ' SetTotalFeeABC is read if it exists; otherwise
                                        ' SetTotalFee is read. Either value is used only when the
                                        ' fee needs a base amount to calculate.
                                        If fgList.Cols.Contains("SetTotalFee" & tFee.FeeCode) Then
                                            If tFee.RequiresFeeBaseAmountToCalculate Then
                                                tCF.TotalFee = CDecFromObj(r("SetTotalFee" & tFee.FeeCode))
                                            End If
                                        ElseIf fgList.Cols.Contains("SetTotalFee") Then
                                            If tFee.RequiresFeeBaseAmountToCalculate Then
                                                tCF.TotalFee = CDecFromObj(r("SetTotalFee"))
                                            End If
                                        End If

                                        ' The fee is saved as assessed on the case before any link
                                        ' to a payment plan is made.
                                        tCF.Assessed = True
                                        tCF.Save()

                                        ' The fee is linked only if the case actually holds the
                                        ' plan named in the row; otherwise it stays a plain case
                                        ' fee.
                                        If tPaymentPlanID > 0 AndAlso tCase.PaymentPlans.Contains(tPaymentPlanID) Then
                                            'add case fee to payment plan
                                            Using tPP As cPaymentPlan = tCase.PaymentPlans(tPaymentPlanID)
                                                ' The fee is saved a second time so that its
                                                ' PaymentPlanID is stored.
                                                tCF.PaymentPlanID = tPaymentPlanID
                                                tCF.Save()

                                                tPP.CaseFees.Add(tCF)
                                                ' The fee is added to the plan and placed on its
                                                ' oldest outstanding schedule before the totals are
                                                ' recomputed, so the new amount is counted in the
                                                ' due total.
                                                tPP.AddFeeToOldestOutstandingPaymentPlanSchedule(tCF)

                                                tPP.SetTotalAmountDue()
                                                tPP.SetTotalAmountPaid()

                                                tPP.Save()
                                            End Using
                                        End If
                                    End If
                                End If
                            Next
                            ' These three values pass through to frmCashier2. All three columns
                            ' must exist, or they stay empty and 0.
                            Dim tUpdateTableName As String = String.Empty
                            Dim tUpdateFieldName As String = String.Empty
                            Dim tUpdateTableID As Integer = 0
                            If fgList.Cols.Contains("UpdateTableName") AndAlso fgList.Cols.Contains("UpdateFieldName") AndAlso fgList.Cols.Contains("UpdateTableID") Then
                                tUpdateTableName = r("UpdateTableName").ToString
                                tUpdateFieldName = r("UpdateFieldName").ToString
                                tUpdateTableID = CIntFromObj(r("UpdateTableID"))
                            End If

                            ' The cashier form is created hidden and is driven only through its
                            ' methods; the Using block disposes it after each row.
                            Using ncc As New frmCashier2(tCase, True, True, tPaymentPlanID, tUpdateTableName, tUpdateFieldName, tUpdateTableID, "")
                                ncc.HandleToMainForm = HandleToMainForm
                                ncc.Visible = False
                                ' A payment, and any non-case fees, are added only when both
                                ' PaymentTypeID and PaymentAmount columns exist.
                                If fgList.Cols.Contains("PaymentTypeID") AndAlso fgList.Cols.Contains("PaymentAmount") Then
                                    tPaymentTypeID = CIntFromObj(r("PaymentTypeID"))
                                    tPaymentAmount = CDecFromObj(r("PaymentAmount"))
                                    ' tRefNumb is declared outside the row loop, so it stays empty
                                    ' for every row when the ReferenceNumber column is absent.
                                    If fgList.Cols.Contains("ReferenceNumber") Then
                                        tRefNumb = r("ReferenceNumber").ToString
                                    End If
                                    ncc.AddPayment(tPaymentTypeID, tPaymentAmount, tRefNumb)

                                    'handle add non-case fees

                                    Dim tTotalFee As Decimal = 0D
                                    Dim tQuantity As Integer = 1
                                    For Each c As C1.Win.C1FlexGrid.Column In fgList.Cols
                                        ' Uses the same column naming scheme as the case fees
                                        ' above, but these fees go to the cashier form instead of
                                        ' the case.
                                        If c.Name.StartsWith("AddNonCaseFeeCode") AndAlso If(r(c.Name), "").ToString.Trim.Length > 0 Then
                                            tFee = Globals.Fees.GetByFeeCode(If(r(c.Name), "").ToString)
                                            If tFee IsNot Nothing Then
                                                ' The total and quantity are reset for each fee, so
                                                ' one fee's override never carries over to the next.
                                                tTotalFee = 0D
                                                tQuantity = 1
                                                If fgList.Cols.Contains("SetTotalFee" & tFee.FeeCode) Then
                                                    If tFee.RequiresFeeBaseAmountToCalculate Then
                                                        tTotalFee = CDecFromObj(r("SetTotalFee" & tFee.FeeCode))
                                                    End If
                                                ElseIf fgList.Cols.Contains("SetTotalFee") Then
                                                    If tFee.RequiresFeeBaseAmountToCalculate Then
                                                        tTotalFee = CDecFromObj(r("SetTotalFee"))
                                                    End If
                                                End If

                                                ' The quantity can only be overridden per fee code;
                                                ' there is no generic SetQuantity column.
                                                If fgList.Cols.Contains("SetQuantity" & tFee.FeeCode) Then
                                                    tQuantity = CIntFromObj(r("SetQuantity" & tFee.FeeCode))
                                                End If

                                                ncc.AddNonCaseFee(tFee.FeeID, tTotalFee, tQuantity)
                                            End If
                                        End If
                                    Next
                                End If

                                ' A transaction party is set only when the row gives a positive
                                ' party ID.
                                If fgList.Cols.Contains("TransactionPartyID") AndAlso CIntFromObj(r("TransactionPartyID")) > 0 Then
                                    ncc.SetTransactionParty(CIntFromObj(r("TransactionPartyID")))
                                End If

                                ' SCH, NRSC and RLSC elect school; PRF, EQP and HRP dismiss; REG
                                ' leaves standard processing. Any other non-matching text,
                                ' including an empty cell, is passed as the auto disposition type.
                                If fgList.Cols.Contains("PaymentOption") AndAlso tCase IsNot Nothing Then
                                    Select Case r("PaymentOption").ToString
                                        Case "SCH"
                                            ncc.ElectSchool()
                                        Case "PRF"
                                            ncc.Dismiss()
                                        Case "EQP"
                                            ncc.Dismiss()
                                        Case "HRP"
                                            ncc.Dismiss()
                                        Case "NRSC"
                                            ncc.ElectSchool()
                                        Case "RLSC"
                                            ncc.ElectSchool()
                                        ' Sets the school election directly on the case and saves
                                        ' it, instead of calling ElectSchool on the cashier form.
                                        Case "SCHNOFEE"
                                            Try
                                                ' SkipAffadavit is reset in the Finally, so it is
                                                ' cleared even if the save throws.
                                                SkipAffadavit = True
                                                If Globals.Lookups.GetByLookupGroupLookupKey("SchoolElection", "schoolelect") IsNot Nothing Then
                                                    tCase.SilentSchoolElect = True
                                                    tCase.SchoolElection = Globals.Lookups.GetByLookupGroupLookupKey("SchoolElection", "schoolelect").Code
                                                    tCase.Save()
                                                    ' SilentSchoolElect is turned off again after a
                                                    ' successful save; if the lookup is missing, the
                                                    ' case is left unchanged.
                                                    tCase.SilentSchoolElect = False
                                                End If
                                            Finally
                                                SkipAffadavit = False
                                            End Try
                                        Case "REG"
                                            'use standard processing
                                        Case Else
                                            ' The raw option text becomes the disposition type.
                                            ncc.AutoDispositionType = r("PaymentOption").ToString
                                    End Select
                                End If

                                If fgList.Cols.Contains("Comments") Then
                                    ' If the cashier form has no transaction yet, the comment is
                                    ' held on the form; otherwise it is written onto the current
                                    ' transaction.
                                    If ncc.CurrentTransaction Is Nothing Then
                                        ncc.Comment = r("Comments").ToString
                                    Else
                                        ncc.CurrentTransaction.Comment = r("Comments").ToString
                                    End If
                                End If
                                ' PaymentLocation uses the same rule as Comments.
                                If fgList.Cols.Contains("PaymentLocation") Then
                                    If ncc.CurrentTransaction Is Nothing Then
                                        ncc.PaymentLocation = r("PaymentLocation").ToString
                                    Else
                                        ncc.CurrentTransaction.PaymentLocation = r("PaymentLocation").ToString
                                    End If
                                End If

                                ' A cell value that CBool cannot convert throws, and the per-row
                                ' handler counts that row as failed.
                                If fgList.Cols.Contains("WaiveRelatedFee") AndAlso CBool(r("WaiveRelatedFee")) Then
                                    ncc.WaiveRelatedFees()
                                End If

                                ' The results below are read from CurrentTransaction, so they must
                                ' come after PostTransaction.
                                ncc.PostTransaction()
                                ' Writing the new TransactionID back makes a second run skip this
                                ' row through the already-posted check above.
                                If fgList.Cols.Contains("TransactionID") Then
                                    r("TransactionID") = ncc.CurrentTransaction.TransactionID
                                End If
                                If fgList.Cols.Contains("ReceiptNumber") Then
                                    r("ReceiptNumber") = ncc.CurrentTransaction.ReceiptNumber
                                End If
                                If fgList.Cols.Contains("Status") Then
                                    r("Status") = ncc.CurrentTransaction.Status
                                End If
                                If fgList.Cols.Contains("CashierDate") Then
                                    r("CashierDate") = ncc.CurrentTransaction.CashierDate
                                End If
                                If fgList.Cols.Contains("CashieredBy") Then
                                    ' The cashier's login is filled in only when the user ID is
                                    ' found among the party users; otherwise the cell keeps its
                                    ' old value.
                                    If Globals.PartyUsers.Contains(ncc.CurrentTransaction.CashierByUserID) Then
                                        r("CashieredBy") = Globals.PartyUsers.GetByPartyID(ncc.CurrentTransaction.CashierByUserID).UserLogin
                                    End If
                                End If

                                ' The cashier form is closed before the case is released.
                                ncc.Close()
                            End Using

                            ' tCase is set to Nothing after closing, so the Finally does not close
                            ' the same case a second time.
                            Globals.CloseGlobalCase(tCase, False)
                            tCase = Nothing
                        Catch ex As Exception
                            ' Only the count is shown to the user; the details of each failure go
                            ' to the log.
                            failedRows += 1
                            LogMessage(ex.Message, ex, TraceEventType.Error, False)
                        Finally
                            If tCase IsNot Nothing Then
                                Globals.CloseGlobalCase(tCase, False)
                                tCase = Nothing
                            End If
                        End Try
                    End If
                Next
            Catch ex As Exception
                ' Catches errors outside the per-row handler, such as an error while reading the
                ' grid's rows, and ends the batch.
                LogMessage(ex.Message, ex, TraceEventType.Error, False)
            Finally
                ' The grid and cursor are restored even when the loop throws, and the
                ' completion message is shown even if some rows failed, with their count.
                fgList.Enabled = True
                Application.UseWaitCursor = False
                Application.DoEvents()
                ' When AutoPost is set, no message is shown, not even the failure count.
                If Not AutoPost Then
                    If failedRows > 0 Then
                        MessageBox.Show(String.Format("List Action 'Post Transactions In List' Complete. {0} row(s) failed; see the log for details.", failedRows), "List Action", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Else
                        MessageBox.Show(String.Format("List Action 'Post Transactions In List' Complete"), "List Action", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Re-runs fee calculation for every charge on each selected case, one case at a time. There is
    ''' no per-row Catch, so an exception stops the loop and the completion message is not shown.
    ''' The cursor is still restored and the case is still closed by the Finally blocks.
    ''' </summary>
    Private Sub AddStatuteFeesToSelectedRows()
        ' Does nothing at all if the grid has no CaseID column.
        If fgList.Cols.Contains("CaseID") Then
            Try
                Application.UseWaitCursor = True
                Application.DoEvents()
                Dim lCaseID As Integer = 0
                Dim lCase As cCase = Nothing
                For Each tRow As C1.Win.C1FlexGrid.Row In fgList.Rows
                    If tRow.Selected AndAlso tRow.IsVisible Then
                        ' Rows with a CaseID of zero or less are skipped without opening anything.
                        lCaseID = CIntFromObj(tRow("CaseID"))
                        If lCaseID > 0 Then
                            Try
                                lCase = Globals.OpenGlobalCase(lCaseID)
                                If lCase IsNot Nothing Then
                                    ' SuppressMultiEdit is on only while this case's charges are
                                    ' updated, and it is cleared in the Finally even on failure.
                                    Globals.SuppressMultiEdit = True
                                    ' ToList walks a separate list of the charges, so the loop is
                                    ' not disturbed if updating fees changes the case's charge
                                    ' collection.
                                    For Each Charge As cCaseCharge In lCase.CaseCharges.ToList
                                        Charge.UpdateCaseFees(False, "")
                                    Next
                                End If
                            Finally
                                ' A case that failed to open is not closed.
                                If lCase IsNot Nothing Then
                                    Globals.CloseGlobalCase(lCase, False)
                                End If
                                Globals.SuppressMultiEdit = False
                            End Try
                        End If
                    End If
                Next
                ' The message is shown even when no row was selected or processed.
                MessageBox.Show("Statute Fees are complete", "Complete!", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                Application.UseWaitCursor = False
                Application.DoEvents()
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Turns selected staging rows into party availability times. Each row is checked in order:
    ''' officer, date, start time, end time, then start not after end. The first failing check adds
    ''' a line to the error list and skips the row. Rows that are inserted are then deleted from
    ''' OfficerSchedule in a single statement.
    ''' </summary>
    Private Sub ImportOfficerSchedule()
        If MessageBox.Show("Import these officer availability times?", "Are you sure?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Try
                Application.UseWaitCursor = True
                Application.DoEvents()
                fgList.Enabled = False
                ' lErrors holds one line per rejected row; lSuccessIDs holds a comma-separated
                ' list of the imported OfficerScheduleID values.
                Dim lErrors As New Text.StringBuilder
                Dim lSuccessIDs As New Text.StringBuilder
                Dim lOfficerScheduleID As Integer = 0
                Dim lRow As C1.Win.C1FlexGrid.Row = Nothing
                Dim lPartyID As Integer = 0
                Dim lOfficerDate As DateTime = DateTime.MinValue
                Dim lStartTime As String = String.Empty
                Dim lEndTime As String = String.Empty
                Dim lStartString As String = String.Empty
                Dim lEndString As String = String.Empty
                Dim lStartDateTime As DateTime = DateTime.MinValue
                Dim lEndDateTime As DateTime = DateTime.MinValue
                Dim lImportCount As Integer = 0

                Dim lTimeErrorString As String = String.Empty

                ' As in the posting routine, row 0, the header row, is skipped.
                For X As Integer = 1 To fgList.Rows.Count - 1
                    lRow = fgList.Rows(X)
                    If lRow.Selected AndAlso lRow.IsVisible Then
                        lOfficerScheduleID = CIntFromObj(lRow("OfficerScheduleID"))
                        'get the partyid and validate
                        lPartyID = CIntFromObj(lRow("PartyID"))
                        ' A missing or non-numeric PartyID converts to 0 or less and is rejected.
                        If lPartyID <= 0 Then
                            lErrors.AppendLine("Record " & lOfficerScheduleID.ToString() & ": Could not find Officer.")
                            Continue For
                        End If
                        'get the date and check to see if it is valid
                        If Not DateTime.TryParse(CStrFromObj(lRow("Date")), lOfficerDate) Then
                            lErrors.AppendLine("Record " & lOfficerScheduleID.ToString() & ": Invalid Date.")
                            Continue For
                        End If
                        'get the start time and validate it
                        lStartTime = CStrFromObj(lRow("Start Time")).Trim
                        ' GetTimeString returns an empty string when the time is valid. On
                        ' success, lStartString holds the time formatted as hh:mm:00 AM or PM, for
                        ' example 08:30:00 AM from 830.
                        lTimeErrorString = GetTimeString(lStartTime, lStartString)

                        If lTimeErrorString.Length > 0 Then
                            ' The template's * and recordid placeholders are filled in here,
                            ' giving for example "Record 7: Invalid StartTime. (0000 - 2359)".
                            lErrors.AppendLine(lTimeErrorString.Replace("*", "StartTime").Replace("recordid", lOfficerScheduleID.ToString))
                            Continue For
                        End If

                        ' The formatted time is joined to the row's short date and parsed again to
                        ' get the full start DateTime.
                        lStartString = String.Format("{0} {1}", lOfficerDate.ToShortDateString(), lStartString)
                        If Not DateTime.TryParse(lStartString, lStartDateTime) Then
                            lErrors.AppendLine("Record " & lOfficerScheduleID.ToString() & ": Invalid StartDateTime.")
                            Continue For
                        End If
                        'get the end time and validate it
                        lEndTime = CStrFromObj(lRow("End Time")).Trim
                        lTimeErrorString = GetTimeString(lEndTime, lEndString)

                        If lTimeErrorString.Length > 0 Then
                            lErrors.AppendLine(lTimeErrorString.Replace("*", "EndTime").Replace("recordid", lOfficerScheduleID.ToString))
                            Continue For
                        End If
                        lEndString = String.Format("{0} {1}", lOfficerDate.ToShortDateString(), lEndString)
                        If Not DateTime.TryParse(lEndString, lEndDateTime) Then
                            lErrors.AppendLine("Record " & lOfficerScheduleID.ToString() & ": Invalid EndDateTime.")
                            Continue For
                        End If
                        'make sure that the end time is after the start time
                        If lStartDateTime > lEndDateTime Then
                            ' A start equal to the end passes this check; only a start later than
                            ' the end is rejected.
                            lErrors.AppendLine("Record " & lOfficerScheduleID.ToString() & ": StartdateTime > EndDateTime.")
                            Continue For
                        End If
                        'Try to create the new party availability
                        Dim lPartyAvailabilityID As Integer = 0
                        ' A new connection is opened for each row that passes validation.
                        Using cn As New SqlConnection(Globals.Database.GetConnectionStringFull())
                            cn.Open()
                            Using m As New SqlCommand("win_AddEditPartyAvailability_2_7", cn)
                                m.CommandType = CommandType.StoredProcedure
                                ' A PartyAvailabilityID of 0 asks the procedure to add a new
                                ' record instead of editing one.
                                Dim p As SqlParameter = m.CreateParameter()
                                p.ParameterName = "PartyAvailabilityID"
                                p.SqlDbType = SqlDbType.Int
                                p.Value = 0
                                m.Parameters.Add(p)

                                p = m.CreateParameter()
                                p.ParameterName = "PartyID"
                                p.SqlDbType = SqlDbType.Int
                                p.Value = lPartyID
                                m.Parameters.Add(p)
                                p = m.CreateParameter()
                                p.ParameterName = "StartDateTime"
                                p.SqlDbType = SqlDbType.DateTime
                                p.Value = lStartDateTime
                                m.Parameters.Add(p)
                                p = m.CreateParameter()
                                p.ParameterName = "EndDateTime"
                                p.SqlDbType = SqlDbType.DateTime
                                p.Value = lEndDateTime
                                m.Parameters.Add(p)
                                p = m.CreateParameter()
                                p.ParameterName = "UserID"
                                p.SqlDbType = SqlDbType.Int
                                p.Value = CurrentUser.PartyID
                                m.Parameters.Add(p)

                                ' The procedure's scalar result is taken as the new ID; a null
                                ' result converts to 0 or less.
                                lPartyAvailabilityID = CIntFromObj(m.ExecuteScalar)
                            End Using
                        End Using
                        ' Any result of 0 or less is reported as a conflict with an existing time,
                        ' and the row is not counted.
                        If lPartyAvailabilityID <= 0 Then
                            lErrors.AppendLine("Record " & lOfficerScheduleID.ToString & ": Conflicts with an existing available time.")
                            Continue For
                        End If

                        lImportCount += 1
                        ' Builds the list with no leading comma; for example, imported IDs 12 and
                        ' 15 give "12, 15".
                        lSuccessIDs.AppendFormat("{0}{1}", If(lSuccessIDs.Length > 0, ", ", ""), lOfficerScheduleID.ToString)

                    End If

                Next
                ' All rejected rows are listed in one message box, shown before the success count.
                If lErrors.Length > 0 Then
                    MessageBox.Show(lErrors.ToString, "Problems With Import", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                If lImportCount > 0 Then
                    If lSuccessIDs.Length > 0 Then
                        Using _connection As New SqlConnection(Globals.Database.GetConnectionStringFull())
                            _connection.Open()
                            ' The comma-separated IDs fill the IN list, so one statement removes
                            ' every staging row that was imported.
                            Dim _sql As String = "DELETE FROM OfficerSchedule WHERE OfficerScheduleID IN (" & lSuccessIDs.ToString & ")"
                            Using _cmd1 As SqlCommand = New SqlCommand(_sql, _connection)
                                _cmd1.ExecuteNonQuery()
                            End Using
                        End Using
                    End If
                    MessageBox.Show(lImportCount.ToString & " records imported!", "Records Imported", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    'reset All Of The Date Range Nodes
                    For Each lParty As cParty In Globals.PartyOfficers
                        ' Every officer's date range nodes are reset after an import so they
                        ' reflect the new availability.
                        lParty.ResetDateRangeNodes()
                    Next
                End If
            Finally
                ' Restores the cursor and the grid even if the loop or the delete throws.
                Application.UseWaitCursor = False
                Application.DoEvents()
                fgList.Enabled = True
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Checks a time typed as 1 to 4 digits and converts it through the ByRef time argument into a
    ''' 12-hour hh:mm:00 AM/PM string. It returns an empty string on success, or an error template
    ''' whose recordid and * placeholders the caller fills in.
    ''' </summary>
    Private Function GetTimeString(ByVal start As String, ByRef time As String) As String
        Dim lHour As Integer = 0
        Dim lMinutes As Integer = 0
        Dim lAMPM As String = String.Empty

        ' One or two characters are hours only, with minutes at 0; three characters are an H plus
        ' MM; four characters are HH plus MM.
        Select Case start.Length
            Case 0
                Return "Record recordid: Invalid *. (0000 - 2359)"
            ' A single character is parsed as the hour with no range check; a non-digit fails to
            ' parse.
            Case 1
                If Not Integer.TryParse(start, lHour) Then
                    Return "Record recordid: Invalid *. (0000 - 2359)"
                End If
            Case 2
                If Not Integer.TryParse(start, lHour) Then
                    Return "Record recordid: Invalid *. (0000 - 2359)"
                End If
                If lHour < 0 OrElse lHour > 23 Then
                    Return "Record recordid: Invalid *. (0000 - 2359)"
                End If
            ' For 930, the hour is 9 and the minutes are 30, and the minutes must be 0 to 59.
            Case 3
                Dim lPart1 As String = start.Substring(0, 1)
                Dim lPart2 As String = start.Substring(1, 2)
                If Not Integer.TryParse(lPart1, lHour) Then
                    Return "Record recordid: Invalid *. (0000 - 2359)"
                End If
                If Not Integer.TryParse(lPart2, lMinutes) Then
                    Return "Record recordid: Invalid *. (0000 - 2359)"
                End If
                If lMinutes < 0 OrElse lMinutes > 59 Then
                    Return "Record recordid: Invalid *. (0000 - 2359)"
                End If
            ' For 1415, the hour 14 is checked against the range 0 to 23 and the minutes are 15.
            Case 4
                Dim lPart1 As String = start.Substring(0, 2)
                Dim lPart2 As String = start.Substring(2, 2)
                If Not Integer.TryParse(lPart1, lHour) Then
                    Return "Record recordid: Invalid *. (0000 - 2359)"
                End If
                If lHour < 0 OrElse lHour > 23 Then
                    Return "Record recordid: Invalid *. (0000 - 2359)"
                End If
                If Not Integer.TryParse(lPart2, lMinutes) Then
                    Return "Record recordid: Invalid *. (0000 - 2359)"
                End If
            Case Else
                Return "Record recordid: Invalid *. (0000 - 2359)"
        End Select
        ' Hours from 12 to 23 are PM; hours from 0 to 11 are AM.
        If lHour >= 12 Then
            lAMPM = "PM"
        Else
            lAMPM = "AM"
        End If
        ' Hour 12 is kept as 12 PM, and hour 0 is kept as 00 AM instead of becoming 12.
        If lHour > 12 Then lHour -= 12
        ' Single-digit values get a leading 0. For example, 1415 gives 02:15:00 PM, 930 gives
        ' 09:30:00 AM and 0 gives 00:00:00 AM.
        time = String.Format("{0}{1}:{2}{3}:00 {4}",
                             If(lHour.ToString.Length = 2, "", "0"), lHour,
                             If(lMinutes.ToString.Length = 2, "", "0"), lMinutes,
                             lAMPM)

        ' The empty return tells the caller that time has been set.
        Return String.Empty
    End Function

End Class
