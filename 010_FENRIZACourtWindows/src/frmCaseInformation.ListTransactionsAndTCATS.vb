' Runs list actions from the case information form against the rows of the fgList grid: it adds,
' edits and deletes records in a source table named by each row, opens or re-posts cashier
' transactions, changes school elections, marks citations for TCATS and completes view-on-request
' dockets. The batch actions share one pattern: confirm with a message box, show the wait cursor
' and disable the grid, then walk the rows from index 1, skipping row 0 as the header. Each
' processed row has its own Try, and a case opened with OpenGlobalCase is closed with
' CloseGlobalCase in Finally. A row that throws is logged and counted in failedRows, and a summary
' message reports the count at the end. The source-table actions reload the grid with
' DisplayLists(True, False) after they change data.
Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo
Imports FENRIZA.Court.WINJUDICIALBase
Imports System.Linq
Imports System.Data.SqlClient

Imports System.Net.Mail
Imports System.Windows.Forms

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.WINJUDICIAL

Imports System.Drawing
Imports FENRIZA

Imports FENRIZALib
Imports PTGCSLib
Imports DradaNo.cHeader
Imports DradaNo.cHeader.sKeyBase
Imports DradaNo.cHeader.sKeyGroup

Imports System.Linq.Expressions
Imports FENRIZA.SharedRemoting
Imports FENRIZA.SharedRemoting.ListCache
Imports System.Data.SqlTypes

Partial Public Class frmCaseInformation
    Inherits FENRIZA.DradaNo.FENRIZAForm


#Region "Private Methods"

    ''' <summary>Add a new record to the source table</summary>
    Private Sub AddRecordToSourceTable()
        ' Inserts a blank row into the table named by the current grid row, reloads it, and lets
        ' the user fill it in through frmAdminDetail. Only UpdateTableName is read from the row;
        ' UpdateTableID must exist as a column but its value is not used here.
        Dim sUpdateTableName As String
        Dim iUpdateTableID As Integer
        Dim dsUpdateRecord As DataSet
        Dim drUpdate As DataRow

        ' If either column is missing from the current list, the method does nothing.
        If fgList.Cols.Contains("UpdateTableName") AndAlso fgList.Cols.Contains("UpdateTableID") Then
            sUpdateTableName = fgList.Rows(fgList.Row)("UpdateTableName").ToString

            'Insert a new record into the UPDATE TABLE
            'Get the ID of the record just inserted
            iUpdateTableID = CIntFromObj(Database.ExecuteScalar("INSERT INTO " & sUpdateTableName & " (ImportDate,ImportByUserID) VALUES (GetDate()," & Database.CurrentUser.PartyID.ToString & "); SELECT SCOPE_IDENTITY()"))

            ' SCOPE_IDENTITY returns the key the insert just produced. The key column name is the
            ' table name plus "ID", so for a table named Payments the query filters on PaymentsID.
            dsUpdateRecord = Database.GetDataSet("SELECT * FROM " & sUpdateTableName & " WITH (NOLOCK) WHERE " & sUpdateTableName & "ID=" & iUpdateTableID.ToString, True)
            drUpdate = Nothing
            ' If the reload finds no row, drUpdate stays Nothing, no dialog opens and no delete
            ' runs.
            If dsUpdateRecord.Tables(0).Rows.Count > 0 Then
                drUpdate = dsUpdateRecord.Tables(0).Rows(0)
            End If
            'Open Update Records Screen
            If drUpdate IsNot Nothing Then
                ' The dialog gets drUpdate, which belongs to dsUpdateRecord. That dataset is what
                ' gets saved on OK.
                Dim echeckDetail As New frmAdminDetail(sUpdateTableName, iUpdateTableID, drUpdate, False)

                ' On cancel nothing from the dialog is saved, and the row inserted above is
                ' removed from the table.
                If echeckDetail.ShowDialog <> System.Windows.Forms.DialogResult.OK Then
                    ' Only the key value is passed as a parameter; the table and column names are
                    ' built into the text the same way as for the insert.
                    Dim cmdDelete As Common.DbCommand = Database.GetCommand("DELETE FROM " & sUpdateTableName & " WHERE " & sUpdateTableName & "ID=@id")
                    cmdDelete.Parameters.Add(Database.Param("@id", iUpdateTableID))
                    Database.ExecuteNonQuery(cmdDelete)
                Else
                    ' AcceptChanges after the save marks the rows unchanged so the dataset holds
                    ' no pending edits. DisplayLists then reloads the grid so the new record
                    ' appears.
                    CourtGlobal.DataLayer.UpdateGenericDataSet(dsUpdateRecord, sUpdateTableName)
                    dsUpdateRecord.AcceptChanges()
                    'Refresh the grid
                    DisplayLists(True, False)
                End If

            End If
            ' Runs whether or not a row was found, so the dataset is disposed on every path
            ' through the column check.
            dsUpdateRecord.Dispose()
            dsUpdateRecord = Nothing

        End If

    End Sub

    ''' <summary>Delete a record to the source table</summary>
    Private Sub DeleteRecordFromSourceTable()
        ' Deletes the record behind the current grid row after the user confirms.
        Dim sUpdateTableName As String
        Dim iUpdateTableID As Integer
        Dim r As Row
        ' The key column is the table name plus "ID", and it is matched against the row's
        ' UpdateTableID.
        If fgList.Cols.Contains("UpdateTableName") AndAlso fgList.Cols.Contains("UpdateTableID") Then
            r = fgList.Rows(fgList.Row)
            sUpdateTableName = r("UpdateTableName").ToString
            iUpdateTableID = CIntFromObj(r("UpdateTableID"))
            ' The dialog offers Yes, No and Cancel; only Yes deletes, and No and Cancel both leave
            ' the record and the grid as they are.
            If MessageBox.Show("Are you sure you wish to delete this payment record?", "Delete Payment Record", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                Database.ExecuteNonQuery("DELETE FROM " & sUpdateTableName & " WHERE " & sUpdateTableName & "ID=" & iUpdateTableID.ToString)
                DisplayLists(True, False)
            End If
        End If

    End Sub

    ''' <summary>Edit the current source table record</summary>
    Private Sub EditSourceTable()
        ' Same flow as AddRecordToSourceTable without the insert: load the existing record by the
        ' table name plus "ID", show it in frmAdminDetail, and save on OK. The row is read from
        ' fgList.Row before the column check.
        Dim r As Row = fgList.Rows(fgList.Row)
        Dim sUpdateTableName As String
        Dim iUpdateTableID As Integer
        Dim dsUpdateRecord As DataSet
        Dim drUpdate As DataRow
        If fgList.Cols.Contains("UpdateTableName") AndAlso fgList.Cols.Contains("UpdateTableID") Then
            sUpdateTableName = r("UpdateTableName").ToString
            iUpdateTableID = CIntFromObj(r("UpdateTableID"))
            dsUpdateRecord = Database.GetDataSet("SELECT * FROM " & sUpdateTableName & " WITH (NOLOCK) WHERE " & sUpdateTableName & "ID=" & iUpdateTableID.ToString, True)
            drUpdate = Nothing
            If dsUpdateRecord.Tables(0).Rows.Count > 0 Then
                drUpdate = dsUpdateRecord.Tables(0).Rows(0)
            End If
            'Open Update Records Screen
            If drUpdate IsNot Nothing Then
                ' The table name and ID are read again from the row; they match sUpdateTableName
                ' and iUpdateTableID.
                Dim echeckDetail As New frmAdminDetail(r("UpdateTableName").ToString, CIntFromObj(r("UpdateTableID")), drUpdate, False)

                ' Cancel has an empty branch: nothing is saved or deleted, and the loaded dataset
                ' is just disposed.
                If echeckDetail.ShowDialog <> System.Windows.Forms.DialogResult.OK Then
                Else
                    CourtGlobal.DataLayer.UpdateGenericDataSet(dsUpdateRecord, sUpdateTableName)
                    dsUpdateRecord.AcceptChanges()
                    'Refresh the grid
                    DisplayLists(True, False)
                End If
            End If
            dsUpdateRecord.Dispose()
            dsUpdateRecord = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Opens the cashier form for the first selected row, scanning from the top. That row alone
    ''' decides the outcome: a positive TransactionID opens it, and any other value shows a message.
    ''' If the TransactionID column is absent, no row is acted on.
    ''' </summary>
    Private Sub OpenTransactionFromList()
        Dim r As Row
        Dim TransactionID As Long

        ' DoEvents lets the wait cursor paint before the work starts. Disabling the grid blocks
        ' clicks until Finally turns it back on.
        Application.UseWaitCursor = True
        Application.DoEvents()
        fgList.Enabled = False

        Try
            For i As Integer = 1 To fgList.Rows.Count - 1
                r = fgList.Rows(i)
                If r.Selected Then
                    If fgList.Cols.Contains("TransactionID") Then
                        TransactionID = CIntFromObj(r("TransactionID"))
                        If TransactionID > 0 Then

                            ' The form is shown as a non-modal MDI child of the main form, so the
                            ' method returns while it stays open.
                            Dim fc As New frmCashier2(CIntFromObj(r("TransactionID")), False)
                            fc.HandleToMainForm = CourtGlobal.HandleToMainForm
                            fc.MdiParent = CourtGlobal.HandleToMainForm
                            fc.Show()
                            Exit For
                        Else
                            MessageBox.Show("This payment has not been cashiered yet.", "Cannot Open Transaction", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit For
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            ' Errors are logged only; the Finally block still restores the grid and the cursor.
            LogMessage(ex.Message, ex, TraceEventType.Error, False)
        Finally
            fgList.Enabled = True
            Application.UseWaitCursor = False
            Application.DoEvents()

        End Try
    End Sub

    ''' <summary>Re-Post the transactions in the list to the case</summary>
    Private Sub RePostTransactionInListToCase()
        ' Posts each selected row's transaction again against its case through a hidden cashier
        ' form. With a YesNo prompt, only No aborts.
        If MessageBox.Show("Re-apply selected payments to case?", "Are you sure?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Application.UseWaitCursor = True
        Application.DoEvents()
        fgList.Enabled = False

        ' Counts rows whose per-row Try threw. Rows skipped with Continue For are not counted.
        Dim failedRows As Integer = 0
        Try
            Dim aCase As cCase = Nothing
            Dim r As Row = Nothing
            Dim sMessage As String = String.Empty

            ' A row needs to be selected, and the list must have a CaseID column, before anything
            ' is tried for it.
            For i As Integer = 1 To fgList.Rows.Count - 1
                r = fgList.Rows(i)
                If r.Selected AndAlso fgList.Cols.Contains("CaseID") Then
                    Try
                        aCase = Nothing
                        ' A CaseID of zero or less leaves aCase as Nothing, and the row is skipped
                        ' below without being counted as failed.
                        If CIntFromObj(r("CaseID")) > 0 Then
                            aCase = CourtGlobal.Globals.OpenGlobalCase(CIntFromObj(r("CaseID")))
                        End If

                        'Use the case object to post this transaction to
                        If aCase Is Nothing Then
                            ' Continue For inside Try still runs the Finally, which has no case to
                            ' close in this path.
                            Continue For
                        End If

                        ' Only a negative TransactionID skips the row; zero goes on to the cashier
                        ' form.
                        If fgList.Cols.Contains("TransactionID") Then
                            If CIntFromObj(r("TransactionID")) < 0 Then
                                'There is no transaction here to re-post
                                Continue For
                            End If
                        End If

                        'Open a Copy of the transaction
                        Using frmCashier As New frmCashier2(CIntFromObj(r("TransactionID")), True)
                            ' The form stays hidden. It loads the transaction for editing, drops
                            ' fees not tied to a case, and attaches this case, in that order,
                            ' before anything is posted.
                            frmCashier.HandleToMainForm = CourtGlobal.HandleToMainForm
                            frmCashier.Visible = False
                            frmCashier.EditTransaction()
                            frmCashier.RemoveAllNonCaseFees()
                            frmCashier.AddCase(aCase.CaseID, True)
                            ' The payer is changed only when the column exists and holds a
                            ' positive party ID.
                            If fgList.Cols.Contains("TransactionPartyID") AndAlso CIntFromObj(r("TransactionPartyID")) > 0 Then frmCashier.SetTransactionParty(CIntFromObj(r("TransactionPartyID")))
                            'allows the user to elect a school if returning school payments
                            If fgList.Cols.Contains("PaymentOption") AndAlso Not aCase Is Nothing Then
                                ' SCH and NRSC call ElectSchool, PRF and HRP call Dismiss. The
                                ' other listed codes, and any code not listed, post without either
                                ' call.
                                Select Case r("PaymentOption").ToString
                                    Case "SCH"
                                        frmCashier.ElectSchool()
                                    Case "PRF"
                                        frmCashier.Dismiss()
                                    Case "CHP"
                                    Case "CRSE"
                                    Case "EQP"
                                    Case "HRP"
                                        frmCashier.Dismiss()
                                    Case "NRSC"
                                        frmCashier.ElectSchool()
                                    Case "PPAY"
                                    Case "REG"
                                    Case "SPNM"
                                    Case "TSNC"
                                End Select
                            End If

                            'Post the Transaction back to the case with above abilities
                            If fgList.Cols.Contains("Comments") Then
                                ' With no current transaction the comment goes on the form's
                                ' Comment property; otherwise it is set on the transaction itself.
                                If frmCashier.CurrentTransaction Is Nothing Then
                                    frmCashier.Comment = r("Comments").ToString
                                Else
                                    frmCashier.CurrentTransaction.Comment = r("Comments").ToString
                                End If

                            End If
                            frmCashier.PostTransaction()

                            'Update the SOURCE TABLE
                            If fgList.Cols.Contains("UpdateTableName") AndAlso fgList.Cols.Contains("UpdateTableID") Then
                                ' The source record is linked back only when posting produced a
                                ' receipt number and a transaction ID that are both positive. The
                                ' key column here comes from the row's UpdateFieldName, not from
                                ' the table name plus "ID" as in the edit and delete methods.
                                If Not frmCashier.CurrentTransaction Is Nothing AndAlso frmCashier.CurrentTransaction.ReceiptNumber > 0 AndAlso frmCashier.CurrentTransaction.TransactionID > 0 Then
                                    Dim sUpdateTransactionID As String = "UPDATE " & r("UpdateTableName").ToString & " SET TransactionID=" & frmCashier.CurrentTransaction.TransactionID.ToString & " WHERE " & r("UpdateFieldName").ToString & "=" & r("UpdateTableID").ToString
                                    CourtGlobal.Globals.Database.ExecuteNonQuery(sUpdateTransactionID)
                                End If
                            End If

                            'Update the row values with cashier data values
                            If fgList.Cols.Contains("TransactionID") Then r("TransactionID") = frmCashier.CurrentTransaction.TransactionID
                            ' The grid cells are updated in place from the posted transaction
                            ' rather than by reloading the list, and each cell only when its
                            ' column exists.
                            If fgList.Cols.Contains("ReceiptNumber") Then r("ReceiptNumber") = frmCashier.CurrentTransaction.ReceiptNumber
                            If fgList.Cols.Contains("Status") Then r("Status") = frmCashier.CurrentTransaction.Status
                            If fgList.Cols.Contains("CashierDate") Then r("CashierDate") = frmCashier.CurrentTransaction.CashierDate
                            If fgList.Cols.Contains("CashieredBy") Then
                                ' If the cashier user is not found in PartyUsers, CashieredBy
                                ' keeps its old value.
                                If CourtGlobal.Globals.PartyUsers.Contains(frmCashier.CurrentTransaction.CashierByUserID) Then
                                    r("CashieredBy") = CourtGlobal.Globals.PartyUsers.GetByPartyID(frmCashier.CurrentTransaction.CashierByUserID).UserLogin
                                End If
                            End If

                            ' The form is closed and disposed explicitly, and End Using disposes
                            ' it again.
                            frmCashier.Close()
                            frmCashier.Dispose()
                        End Using
                    Catch ex As Exception
                        ' A failure on one row is logged and counted, and the loop moves on to the
                        ' next row.
                        failedRows += 1
                        LogMessage(ex.Message, ex, TraceEventType.Error, False)
                    Finally
                        'Done with the transaction
                        If aCase IsNot Nothing Then CourtGlobal.Globals.CloseGlobalCase(aCase, False)
                    End Try
                End If
            Next

        Catch ex As Exception
            ' Catches errors outside the per-row Try; those are not added to failedRows. The
            ' summary in Finally is shown in either case.
            LogMessage(ex.Message, ex, TraceEventType.Error, False)
        Finally
            fgList.Enabled = True
            Application.UseWaitCursor = False
            Application.DoEvents()
            If failedRows > 0 Then
                MessageBox.Show(String.Format("List Action 'Post Transactions In List' Complete. {0} row(s) failed; see the log for details.", failedRows), "List Action", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show(String.Format("List Action 'Post Transactions In List' Complete"), "List Action", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Try

    End Sub

    ''' <summary>Change the school election for all cases to FAILED TO COMPLETE SCHOOL</summary>
    Private Sub FailedToCompleteSchoolCasesInList()
        ' Only rows that are selected are processed, whatever the prompt says about all cases.
        If MessageBox.Show("Change School Election to """ & "FAILED TO COMPLETE SCHOOL"" for all cases in list?", "Are you sure?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Application.UseWaitCursor = True
        fgList.Enabled = False
        Application.DoEvents()

        Dim failedRows As Integer = 0
        Try
            Dim aCase As cCase = Nothing
            ' The lookup is resolved once before the loop and shared by every row. The key
            ' "schoolfailedtocomply" is preferred and the second key is the fallback.
            Dim oLookup As FENRIZA.Court.Business.cLookup = CourtGlobal.Globals.Lookups.GetByLookupGroupLookupKey("SchoolElection", "schoolfailedtocomply")
            If oLookup Is Nothing Then
                oLookup = CourtGlobal.Globals.Lookups.GetByLookupGroupLookupKey("SchoolElection", "schoolfailedtocomplyaddfcsandlatefee")
            End If
            ' Only selected rows are processed, starting after row 0.
            For i As Integer = 1 To fgList.Rows.Count - 1
                If fgList.Rows(i).Selected Then
                    Try
                        aCase = Nothing
                        ' Unlike the other loops, CaseID is passed without a column check or a
                        ' positive check. Any error from opening or saving the case counts the row
                        ' as failed.
                        aCase = CourtGlobal.Globals.OpenGlobalCase(CIntFromObj(fgList.Rows(i)("CaseID")))
                        ' With a lookup found, its code becomes the case's school election; with
                        ' neither key found, FailedToCompleteTrafficSchool(False) is called on
                        ' each case instead.
                        If Not oLookup Is Nothing Then
                            aCase.SchoolElection = oLookup.Code
                        Else
                            aCase.FailedToCompleteTrafficSchool(False)
                        End If
                        aCase.Save()
                    Catch ex As Exception
                        failedRows += 1
                        LogMessage(ex.Message, ex, TraceEventType.Error, False)
                    Finally
                        If aCase IsNot Nothing Then CourtGlobal.Globals.CloseGlobalCase(aCase, False)
                    End Try
                End If
            Next

        Catch ex As Exception
            LogMessage(ex.Message, ex, TraceEventType.Error, False)
        Finally
            fgList.Enabled = True
            Application.UseWaitCursor = False
            If failedRows > 0 Then
                MessageBox.Show(String.Format("List Action 'Failed to Complete School' Complete. {0} row(s) failed; see the log for details.", failedRows), "List Action", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show(String.Format("List Action 'Failed to Complete School' Complete"), "List Action", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Try

    End Sub

#End Region

#Region " TCATS FUNCTIONS "

    ''' <summary>Send all applicable citations in the list to TCATS</summary>
    Private Sub SendCitationsToTCATS(Optional ByVal pbAllCitations As Boolean = True)
        ' pbAllCitations picks every grid row instead of only the selected ones, and the prompt
        ' wording follows it.
        Dim sAllOrSelected As String = "selected"
        If pbAllCitations = True Then sAllOrSelected = "all"

        If MessageBox.Show("Authorize " & sAllOrSelected & " citations to send to TCATS?", "Send Citations to TCATS?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
            Return
        End If

        Application.UseWaitCursor = True
        fgList.Enabled = False
        Application.DoEvents()

        Dim oCase As cCase = Nothing
        Dim bSendToTCATS As Boolean = False
        Dim oCitation As cCitation = Nothing

        Dim failedRows As Integer = 0
        Try
            ' The row collection starts as the selection and is replaced by the full list when all
            ' citations are requested.
            Dim rows As RowCollection = fgList.Rows.Selected
            If pbAllCitations Then rows = fgList.Rows
            For Each r As Row In rows
                ' Row 0 is skipped in both collections.
                If r.Index = 0 Then Continue For
                Try
                    'Active or non-active case
                    oCase = Nothing
                    ' CaseID is used without a column check; any failure here is counted for the
                    ' row.
                    oCase = CourtGlobal.Globals.OpenGlobalCase(CIntFromObj(r("CaseID")))
                    'Set the Citations to send to TCATS to TRUE - if committing to send

                    'Dispositions that can be reported
                    'Compliance Actions that can reported at the case level
                    With oCase
                        For Each oCharge As FENRIZA.Court.Business.cCaseCharge In oCase.CaseCharges

                            ' The flag is recomputed for each charge and then overwritten on its
                            ' citation, so a citation sent earlier can be set back to False. A
                            ' charge with no citation is skipped.
                            bSendToTCATS = False
                            oCitation = oCharge.Citation
                            If Not oCitation Is Nothing Then
                                ' TCATSFlag values 1 to 4 mark the citation for sending.
                                Select Case oCitation.TCATSFlag
                                    'Where citation event failed to achieve a disposition
                                    Case 1, 2, 3, 4
                                        bSendToTCATS = True
                                End Select
                                ' A TCATSDisposition of 1 or 3 marks it as well.
                                Select Case oCitation.TCATSDisposition
                                    Case 1, 3
                                        bSendToTCATS = True
                                End Select
                                ' Compliances belong to the case, so every charge gets the same
                                ' result from this loop. For example, with TCATSFlag 0,
                                ' disposition 2 and one compliance whose action is 3, the flag is
                                ' False unless SendD6Clearance is on, in which case it is True.
                                For Each oCompliance In oCase.CaseCompliances
                                    'Where event failed to achieve a non-reportable disposition, but case failed to comply was identified
                                    If oCompliance.TCATSD6Action = 1 Then
                                        bSendToTCATS = True
                                    ElseIf CourtGlobal.Globals.Settings.SendD6Clearance AndAlso oCompliance.TCATSD6Action = 3 Then
                                        bSendToTCATS = True
                                    End If
                                Next
                                oCitation.SendToTCATS = bSendToTCATS
                                ' Each citation is saved on its own, so a failure on a later
                                ' charge leaves the earlier ones already saved.
                                oCitation.Save()
                            End If
                        Next
                    End With

                    ' The status text is set for every row that finishes without an error, whether
                    ' or not any of its citations were marked.
                    If fgList.Cols.Contains("TCATSApprovalStatus") Then
                        r("TCATSApprovalStatus") = "APPROVED TO SEND TO TCATS"
                    End If

                Catch ex As Exception
                    failedRows += 1
                    LogMessage(ex.Message, ex, TraceEventType.Error, False)
                Finally
                    If oCase IsNot Nothing Then CourtGlobal.Globals.CloseGlobalCase(oCase, False)
                End Try
            Next r
        Catch ex As Exception
            LogMessage(ex.Message, ex, TraceEventType.Error, False)
        Finally
            fgList.Enabled = True
            Application.UseWaitCursor = False
            If failedRows > 0 Then
                MessageBox.Show(String.Format("List Action 'Send Citations to TCATS' Complete. {0} row(s) failed; see the log for details.", failedRows), "List Action", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show(String.Format("List Action 'Send Citations to TCATS' Complete"), "List Action", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Try

    End Sub

#End Region

#Region " VIEW ON REQUEST FUNCTIONS "

    ''' <summary>
    ''' Completes the view-on-request docket named on each selected row. Unlike the other batch
    ''' actions, rows hidden from view are skipped even when they are selected.
    ''' </summary>
    Private Sub CompleteSelectedVORRequests()
        If MessageBox.Show("Complete VOR requests for selected rows?", "Are you sure?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Application.UseWaitCursor = True
        Application.DoEvents()
        fgList.Enabled = False

        Dim failedRows As Integer = 0
        Try
            Dim aCase As cCase = Nothing
            Dim r As Row = Nothing
            Dim aDocket As cCaseDocket = Nothing

            For i As Integer = 1 To fgList.Rows.Count - 1
                r = fgList.Rows(i)
                If r.Selected AndAlso r.IsVisible AndAlso fgList.Cols.Contains("CaseID") Then
                    Try
                        aCase = Nothing
                        aDocket = Nothing
                        If CIntFromObj(r("CaseID")) > 0 Then
                            aCase = CourtGlobal.Globals.OpenGlobalCase(CIntFromObj(r("CaseID")))
                        End If

                        ' A case that could not be opened, or whose ID is not positive, skips the
                        ' row without counting it as failed.
                        If aCase Is Nothing OrElse aCase.CaseID <= 0 Then
                            Continue For
                        Else
                            ' The docket is looked up within the opened case by the row's docket
                            ' ID. When the column is missing or the ID is not positive, aDocket
                            ' stays Nothing and the row does nothing.
                            If fgList.Cols.Contains("tblCaseDocket.CaseDocketID") Then
                                If CIntFromObj(r("tblCaseDocket.CaseDocketID")) > 0 Then
                                    aDocket = aCase.CaseDockets.GetByCaseDocketID(CIntFromObj(r("tblCaseDocket.CaseDocketID")))
                                End If
                            End If
                        End If

                        If Not aDocket Is Nothing Then
                            ' The docket is disposed once it is completed; the case is closed in
                            ' Finally.
                            aDocket.CompleteViewOnRequest()
                            aDocket.Dispose()
                            aDocket = Nothing
                        End If

                    Catch ex As Exception
                        failedRows += 1
                        LogMessage(ex.Message, ex, TraceEventType.Error, False)
                    Finally
                        If aCase IsNot Nothing Then CourtGlobal.Globals.CloseGlobalCase(aCase, False)
                    End Try
                End If
            Next
        Catch ex As Exception
            ' Errors outside the per-row Try are logged but not counted in failedRows.
            LogMessage(ex.Message, ex, TraceEventType.Error, False)
        Finally
            fgList.Enabled = True
            Application.UseWaitCursor = False
            Application.DoEvents()
            If failedRows > 0 Then
                MessageBox.Show(String.Format("List Action 'Complete VOR Requests' Complete. {0} row(s) failed; see the log for details.", failedRows), "List Action", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show(String.Format("List Action 'Complete VOR Requests' Complete"), "List Action", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Try

    End Sub

#End Region


End Class
