#Region "Imports"

Imports FENRIZA.Court.Business
Imports FENRIZA.Core
Imports FENRIZA.Court.Windows.cAppSignalComm
Imports System.Collections.Generic
Imports FENRIZA.SharedRemoting
Imports eRecord
Imports eRecord.Main.RecordEnums
Imports FENRIZALib.Conversion
Imports System.Linq

#End Region

Partial Public Class frmCaseInformation
    Inherits Global.FENRIZA.DradaNo.FENRIZAForm

#Region "Variables"

#End Region


#Region "Private Methods"

    Private Function RowCaseIsReadOnly(ByVal r As C1.Win.C1FlexGrid.Row) As Boolean
        Dim cs As cCase = CourtGlobal.Globals.OpenGlobalCase(CIntFromObj(r.Item("CaseID")))
        Try
            Return cs.IsReadOnly()
        Finally
            If cs IsNot Nothing Then
                CourtGlobal.Globals.CloseGlobalCase(cs, False)
            End If
        End Try
    End Function

    Private Sub PerformDocumentTemplateListAction(ByVal action As cAction)
        Dim alCases As New List(Of FENRIZABaseClassItem)
        Try
            Dim alRows As New List(Of Integer)
            For Each r As C1.Win.C1FlexGrid.Row In fgList.Rows
                ' Rows below Rows.Fixed are headers. Hidden, unselected and read-only cases are
                ' skipped.
                If r.Index >= fgList.Rows.Fixed AndAlso r.Selected = True _
                AndAlso r.IsVisible = True _
                AndAlso RowCaseIsReadOnly(r) = False Then
                    'add list of row#'s to a list so we can process them which will change fgList.Row
                    alRows.Add(r.Index)
                End If
            Next

            'any processing here will change fgList.Rows so we need to use the rowlist above
            For Each iRow As Integer In alRows
                ' Setting the current row moves the grid, so indices are gathered first and the
                ' rows are visited from that list.
                fgList.Row = iRow
                Dim cs As cCase = CourtGlobal.Globals.OpenGlobalCase(CIntFromObj(fgList.Rows(iRow).Item("CaseID")))
                If ( Not cs Is Nothing) Then
                    alCases.Add(cs)
                End If
            Next

            ' Only tasks with a query, and only queries tied to a document template, run. Each run
            ' gets every collected case at once.
            For Each qa As cActionTask In action.ActionTasks.Where(Function(t) t.RunQueryID > 0)
                Dim qry As cQuery = CourtGlobal.Globals.Queries(qa.RunQueryID)
                If (qry IsNot Nothing AndAlso qry.DocumentTemplateID > 0) Then
                    frmWordForm.HandleWordQuery(qry, alCases.ToArray, Nothing, Nothing)
                End If
            Next


        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        Finally
            ' Closes every case opened above, even when a query throws.
            For Each cs As cCase In alCases
                CourtGlobal.Globals.CloseGlobalCase(cs, False)
            Next
        End Try

    End Sub

    ''' <summary>
    ''' Each row has its own Try, so one failing case shows an error and the remaining rows still
    ''' run.
    ''' </summary>
    Private Sub PerformERecordListAction()
        Dim c As cCase = Nothing
        Dim nCaseDocketID As Integer = 0
        Dim cd As cCaseDocket = Nothing
        Dim rows As New List(Of Integer)

        For Each r As C1.Win.C1FlexGrid.Row In fgList.Rows
            If r.Index >= fgList.Rows.Fixed AndAlso r.Selected = True _
                AndAlso r.IsVisible = True _
                AndAlso RowCaseIsReadOnly(r) = False Then
                'add list of row#'s to a list so we can process them which will change fgList.Row
                rows.Add(r.Index)
            End If
        Next

        'any processing here will change fgList.Rows so we need to use the rowlist above
        Dim dgCD As ucCaseDocketGrid2 = Nothing
        For Each iRow As Integer In rows
            fgList.Row = iRow
            Try
                ' grab reference to case docket grid
                If (_ucCaseDocketGridControl IsNot Nothing) Then
                    ' dgCD stays Nothing when the docket grid control is absent.
                    dgCD = _ucCaseDocketGridControl.CaseDocketGrid
                End If

                c = CourtGlobal.Globals.OpenGlobalCase(CIntFromObj(fgList.Rows(iRow).Item("CaseID")))

                If (c IsNot Nothing) Then

                    ' The row's CaseDocketID picks the docket to record. A docket not found on the
                    ' case is skipped without a message.
                    nCaseDocketID = CIntFromObj(fgList.Rows(iRow).Item("CaseDocketID"))

                    If (c.CaseDockets.Contains(nCaseDocketID)) Then
                        cd = c.CaseDockets(nCaseDocketID)

                        Dim oldCursor As Cursor = Me.Cursor
                        Me.Cursor = Cursors.WaitCursor

                        ' With the VisibleERecord setting, recording goes through the docket grid.
                        ' Otherwise the docket is recorded directly with its defendant and
                        ' petitioner names and the docket code's recording document type.
                        If (CourtGlobal.Globals.Settings.VisibleERecord) Then
                            ucCaseDocketGridControl.RecordSelectedDocket(cd, dgCD, True)
                        Else

                            Dim defNames As List(Of Integer) = cd.GetERecordNames(eNameType.Defendants)
                            Dim petNames As List(Of Integer) = cd.GetERecordNames(eNameType.Petitioners)

                            cd.Record(cd.DocketCodeObject.RecordingDocTypeCode, defNames, petNames, Nothing, Nothing)

                        End If

                        Me.Cursor = oldCursor

                        ' Refreshes the docket icon after recording so the grid reflects the new
                        ' state.
                        cd.SetDocketIcon()
                    End If


                End If

            Catch ex As Exception
                CourtGlobal.ShowError(ex, "")
            Finally
                ' Runs even when recording throws, so the opened case is released.
                If Not c Is Nothing Then
                    CourtGlobal.Globals.CloseGlobalCase(c, False)
                End If
            End Try

        Next


    End Sub


    ''' <summary>
    ''' Does nothing for a Nothing action or when the user answers No. Action keys are matched
    ''' case-sensitively, except DocumentTemplateReport, which ignores case.
    ''' </summary>
    Private Sub PerformListAction(ByVal action As cAction)
        If (action Is Nothing) Then Exit Sub

        If MessageBox.Show(String.Format("Perform action '{0}' for the selected cases?", action.Description),
                           "Perform Action?",
                           MessageBoxButtons.YesNo,
                           MessageBoxIcon.Question) = DialogResult.Yes Then

            Me.Cursor = Cursors.WaitCursor
            ' Lets the wait cursor paint before the long loop starts.
            Application.DoEvents()

            Dim blnErr As Boolean = False
            Dim colCases As New List(Of cCase)

            Try
                '''NOTE: FLEX GRID WORKAROUND!!!!!!
                '''Reason: We need to maintain the current selection. Because changing the row in fgList will
                '''cause the selection to change, we will do the main loop from the collection of cases
                '''we're going to process
                Dim sIDFields As New List(Of String)
                For Each col As C1.Win.C1FlexGrid.Column In fgList.Cols
                    ' Dotted columns ending in "ID" become foreign-table fields. The three fee and
                    ' date columns are matched ignoring case and passed as plain values.
                    If col.Name.EndsWith("ID") AndAlso col.Name.Contains(".") Then
                        'get the ID fields that correspond to foreign table entries
                        'such as defendant or petitioner so we know the table to put them in
                        sIDFields.Add(col.Name)
                    ElseIf col.Name.ToLower = "addfeecode" OrElse col.Name.ToLower = "settotalfee" OrElse col.Name.ToLower = "seteffectivedate" Then
                        sIDFields.Add(col.Name) 'need these columns also
                    End If
                Next col

                Dim c As cCase = Nothing
                Dim oAction As cActionListInfo = Nothing
                Dim actCol As cActionColumnInfo = Nothing
                Dim dest As String() = Nothing
                Dim nForeignID As Integer = 0
                Dim lst As New List(Of cActionListInfo)

                If String.Compare(action.ActionKey, "AcceptPendingWebCase") = 0 OrElse
                    String.Compare(action.ActionKey, "RejectPendingWebCase") = 0 Then
                    PendingWebCaseAction(action)


                ElseIf String.Compare(action.ActionKey, "eRecord") = 0 Then
                    PerformERecordListAction()

                ElseIf String.Equals(action.ActionKey, "DocumentTemplateReport", StringComparison.CurrentCultureIgnoreCase) Then
                    PerformDocumentTemplateListAction(action)

                ElseIf String.Compare(action.ActionKey, "AddCaseAlert") = 0 Then
                    ' get list of rows to process
                    Dim rows As New List(Of Integer)
                    For Each r As C1.Win.C1FlexGrid.Row In fgList.Rows
                        If r.Index >= fgList.Rows.Fixed AndAlso r.Selected = True _
                        AndAlso r.IsVisible = True _
                        AndAlso RowCaseIsReadOnly(r) = False Then
                            'add list of row#'s to a list so we can process them which will change fgList.Row
                            rows.Add(r.Index)
                        End If
                    Next

                    ' loop through list of row indices
                    For Each iRow As Integer In rows
                        fgList.Row = iRow
                        Try
                            ' load the case
                            c = CourtGlobal.Globals.OpenGlobalCase(CIntFromObj(fgList.Rows.Item(iRow).Item("CaseID")))

                            ' process this case
                            If Not c Is Nothing Then
                                AddCaseAlert(c)
                            End If
                        Catch ex As Exception
                            CourtGlobal.ShowError(ex, "")
                        Finally
                            If (c IsNot Nothing) Then
                                CourtGlobal.Globals.CloseGlobalCase(c, False)
                            End If
                        End Try
                    Next
                Else
                    ' This branch checks that a CaseID column exists but does not test Rows.Fixed,
                    ' unlike the branches above.
                    For Each row As C1.Win.C1FlexGrid.Row In fgList.Rows
                        If row.Selected AndAlso fgList.Cols.Contains("CaseID") _
                        AndAlso row.IsVisible = True _
                        AndAlso RowCaseIsReadOnly(row) = False Then
                            'add the case#
                            c = CourtGlobal.Globals.OpenGlobalCase(CIntFromObj(row.Item("CaseID")))
                            If (c IsNot Nothing) Then
                                'get the user selected fields/values in a CaseID1, CriminalCharge.7 format
                                'meaning any fields that have a "." in them are part of a foreign table such as
                                'court, judge, defendant, petitioner, 1st dispositon etc.
                                'Then, for each action field selected, add it and it's value to the action list
                                '
                                'Example: In a list, a user selects these columns: CaseID, CaseNumber
                                'then, adds a 2nd defendant column. The fields we send for each needed action are
                                'CaseID1, CriminalCharge.10 (10=defendant selection, 11=2nd defendant, when we selected just a defendant column)
                                'and CriminalCharge.11, we send the values of 86768, 4256 (the CaseIDs)
                                'and then, finally CriminalCharge.10, CriminalCharge.11 fields with the CriminalChargeID of the
                                'defendants

                                If Not colCases.Contains(c) Then
                                    ' One cCase object per CaseID is kept, so several rows for the
                                    ' same case share a single instance in the action list.
                                    colCases.Add(c)
                                Else
                                    ' case is already in our list so close it - it was re-opened with a new object reference.
                                    ' Now just reference existing cases instead of re-opening with new references which is wasteful.
                                    CourtGlobal.Globals.CloseGlobalCase(c, False)

                                    ' Now get an existing reference
                                    For Each cs As cCase In colCases
                                        ' Only one entry per CaseID can exist in colCases, so at
                                        ' most one match is found.
                                        If cs.CaseID = CIntFromObj(row.Item("CaseID")) Then
                                            c = cs
                                        End If
                                    Next
                                End If

                                Dim colActions As New List(Of cActionColumnInfo)
                                For Each so In sIDFields
                                    If so.Contains(".") Then 'foreign table entry
                                        ' "Table.FieldID" splits into the table "Table" and the
                                        ' field "FieldID". With more than one dot, only the first
                                        ' two pieces are used.
                                        dest = Split(so, ".")
                                        nForeignID = CIntFromObj(row.Item(so))
                                        actCol = New cActionColumnInfo(so, dest(0), dest(1), nForeignID, "")
                                        colActions.Add(actCol)
                                    Else
                                        ' Non-dotted fields carry the cell text as their value and
                                        ' an empty table name.
                                        actCol = New cActionColumnInfo(so, "", so, nForeignID, CStrFromObj(row.Item(so)))
                                        colActions.Add(actCol)
                                    End If
                                Next

                                oAction = New cActionListInfo(c, colActions)
                                lst.Add(oAction)
                            End If
                        End If
                    Next row

                    c = Nothing
                    ' Every collected case goes to the action in one call. The list is empty when
                    ' no row qualified.
                    action.PerformActionMultiCases(lst)

                End If

                ' This key is compared ignoring case and differs from "AcceptPendingWebCase"
                ' above.
                If String.Compare(action.ActionKey, "AcceptingPendingCase", True) = 0 Then 'this action accepts a pending case and it needs to be reprocessed
                    'Mimic what happens when a user clicks on a case row in the grid and the actions are dispplayed
                    Dim iRowIndexToPreserve As Integer = fgList.Row
                    If iRowIndexToPreserve >= fgList.Rows.Fixed Then 'we were on a valid row before
                        ' Setting the row to -1 and back forces the selection-change handling to
                        ' run again for the same row.
                        fgList.Row = -1 'clear rowindex so FgListSelChange will process it
                        fgList.Row = iRowIndexToPreserve 'redisplay actions for same row so user knows a document was generated.
                    End If
                End If

            Catch ex As Exception
                ' Exit Sub still runs Finally. blnErr there suppresses the completion message.
                blnErr = True
                CourtGlobal.ShowError(ex, "")
                Me.Cursor = Cursors.Default
                Exit Sub 'don't display any more messages
            Finally
                'close the cases
                For Each cs As cCase In colCases
                    ' Only cases from the generic branch are in colCases. The other branches close
                    ' their own cases.
                    CourtGlobal.Globals.CloseGlobalCase(cs, False)
                Next
                colCases.Clear()
                Me.Cursor = Cursors.Default
                If Not blnErr Then
                    MessageBox.Show(String.Format("List Action '{0}' Complete", action.Description),
                                    "List Action",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Information)
                End If
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Rows need a DataID above zero. There is no Rows.Fixed test here. Every task's query runs
    ''' once per qualifying row.
    ''' </summary>
    Private Sub PendingWebCaseAction(action As cAction)
        For Each r As C1.Win.C1FlexGrid.Row In fgList.Rows
            If r.Selected = True AndAlso r.IsVisible = True _
                AndAlso CIntFromObj(r.Item("DataID")) > 0 Then
                'run all queries associated with this action
                Dim qry As cQuery = Nothing
                If (Not action.ActionTasks Is Nothing) AndAlso action.ActionTasks.Count() > 0 Then
                    For Each at As cActionTask In action.ActionTasks
                        qry = CourtGlobal.Globals.Queries.GetByID(at.RunQueryID)
                        If qry IsNot Nothing Then
                            'find the @DataID column and set its value
                            Dim nDataID As Integer = CIntFromObj(r.Item("DataID"))
                            If (qry.QueryFields IsNot Nothing) Then
                                For Each o As cQueryField In qry.QueryFields
                                    If String.Compare(o.FieldName, "DataID") = 0 Then 'set the @DataID value
                                        o.FieldValue = CIntFromObj(r.Item("DataID"))
                                    End If
                                    If String.Compare(o.FieldName, "EFileID") = 0 Then
                                        ' A negative id left by an aborted review is sent as 0.
                                        If _efileId > 0 Then
                                            o.FieldValue = _efileId
                                        Else
                                            o.FieldValue = 0
                                        End If
                                    End If
                                Next
                                Dim tbl As DataSet = qry.RunQuery(Nothing, Nothing)

                                If String.Compare(action.ActionKey, "AcceptPendingWebCase") = 0 Then
                                    'IF we accepted the Pending Case, We must determine if we are accepting an eFile case
                                    'if the case is for eFile, then we must open the eFile case screen and accept it there
                                    If tbl IsNot Nothing AndAlso tbl.Tables IsNot Nothing AndAlso tbl.Tables.Count > 0 Then
                                        Dim o As Object = Nothing
                                        If tbl.Tables(0).Rows IsNot Nothing AndAlso tbl.Tables(0).Rows.Count > 0 Then
                                            ' Only the first column of the first row is read. It
                                            ' is used only if it is a boxed Integer, so a Long or
                                            ' DBNull leaves _efileId unchanged.
                                            o = tbl.Tables(0).Rows(0)(0)
                                            If o IsNot Nothing AndAlso o.GetType Is GetType(Integer) Then
                                                _efileId = CType(o, Integer)
                                            End If
                                        End If
                                    End If
                                    'we have an eFileID
                                    If _efileId > 0 AndAlso cEfile.Pending(_efileId) Then 'show the pending eFile case
                                        Using eFile As New cEfile(Nothing, Nothing)
                                            eFile.Load(_efileId)
                                            ' An unset AcceptedDate compares equal to the default
                                            ' DateTime, which marks the filing as not yet
                                            ' accepted.
                                            If eFile.AcceptedDate = Nothing Then 'IF NOT ACCEPTED, show eFile case Screen so user can accept it there 
                                                Using efileReview As New frmEFileReview(eFile)
                                                    Select Case efileReview.ShowDialog
                                                        Case DialogResult.OK
                                                            'show the case if possible
                                                            Dim cs As cCase = CourtGlobal.Globals.OpenGlobalCase(eFile.CaseID)
                                                            If Not cs Is Nothing AndAlso cs.CaseID > 0 Then
                                                                ' The exact type check means the case opens only
                                                                ' when the parent is frmMain itself, not a subclass.
                                                                If Not Me.ParentForm Is Nothing AndAlso Me.ParentForm.GetType Is GetType(frmMain) Then
                                                                    Dim f As frmMain = TryCast(Me.ParentForm, frmMain)
                                                                    If f IsNot Nothing Then
                                                                        f.OpenSingleCase(cs.CaseID)
                                                                    End If
                                                                End If
                                                            End If
                                                        ' Cancel keeps _efileId, so a later row can show the
                                                        ' same review again.
                                                        Case DialogResult.Cancel
                                                        Case DialogResult.Abort
                                                            ' -1 fails the "> 0" test above, so later rows skip
                                                            ' the review.
                                                            _efileId = -1 'make sure we don't try to open the eFile case again
                                                    End Select
                                                End Using
                                            End If
                                        End Using
                                    End If


                                End If
                            End If
                        End If
                    Next

                End If
            End If
        Next r

    End Sub

    ''' <summary>
    ''' Starts at row 1, assuming one fixed row. Visibility and read-only state are not checked.
    ''' </summary>
    Private Sub SendAllCasesToCollections()
        If MessageBox.Show("Send selected cases in this list to collections?", "Are you sure?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbNo Then
            Return
        End If

        Application.UseWaitCursor = True
        fgList.Enabled = False
        Application.DoEvents()

        ' Read once, so every case in the batch shares the same compliance dates.
        ' SentToCollectionDate is read fresh for each case.
        Dim dtCurrent As DateTime = CourtGlobal.Database.GetCurrentDateTime
        Dim nFailed As Integer = 0
        Try
            Dim c As cCase
            Dim nFeeID As Integer
            Dim n As Integer

            For i As Integer = 1 To fgList.Rows.Count - 1
                If fgList.Rows(i).Selected Then
                    ' Each case is handled on its own. Failures are logged and counted, and the
                    ' completion message reports how many failed.
                    c = Nothing
                    Try
                        c = CourtGlobal.Globals.OpenGlobalCase(CIntFromObj(fgList.Rows(i).Item("CaseID")))
                        c.SentToCollectionDate = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime
                        ' The fee is added only when the court type has a collection fee. The
                        ' amount is then read back from the fee just added.
                        If CourtGlobal.Globals.CourtTypes(c.CourtTypeID).CollectionFeeID > 0 Then
                            nFeeID = CourtGlobal.Globals.CourtTypes(c.CourtTypeID).CollectionFeeID
                            c.CaseFees.AddCaseFee(nFeeID, Nothing)
                            c.SentToCollectionAmount = c.CaseFees.GetByFeeID(CourtGlobal.Globals.CourtTypes(c.CourtTypeID).CollectionFeeID).TotalFee
                        End If

                        'See if there is a compliance action for collections, if there is mark it complete as well
                        Dim colAction As cLookup = CourtGlobal.Globals.Lookups.GetByLookupGroupLookupKey("ComplianceAction", "COLLECTIONFEE")
                        ' Without a COLLECTIONFEE compliance action lookup, compliance items are
                        ' left untouched.
                        If colAction IsNot Nothing Then
                            For n = 0 To c.CaseCompliances.Count - 1
                                'handle only those not already completed
                                If c.CaseCompliances.Items(n).RequiredBy < dtCurrent AndAlso Not c.CaseCompliances.Items(n).Complete Then 'not completed yet, send to collections
                                    With c.CaseCompliances.Items(n)
                                        .ComplianceAction = colAction.Code
                                        .DateActionOrdered = dtCurrent
                                        .CompleteDate = dtCurrent
                                        .Complete = True
                                    End With
                                End If
                            Next n
                            colAction = Nothing
                        End If

                        c.Save()
                    Catch ex As Exception
                        nFailed += 1
                        CourtGlobal.LogMessage(ex.Message, ex, TraceEventType.Error, False)
                    Finally
                        If c IsNot Nothing Then
                            CourtGlobal.Globals.CloseGlobalCase(c, False)
                        End If
                    End Try
                End If
            Next i
        Catch ex As Exception
            nFailed += 1
            CourtGlobal.LogMessage(ex.Message, ex, TraceEventType.Error, False)
        Finally
            fgList.Enabled = True
            Application.UseWaitCursor = False
            If nFailed > 0 Then
                MessageBox.Show(String.Format("List Action 'Send Cases to Collections' Complete. {0} case(s) could not be sent to collections; see the log for details.", nFailed),
                    "List Action",
                    MessageBoxButtons.OK,
                    MessageBoxIcon.Warning)
            Else
                MessageBox.Show(String.Format("List Action 'Send Cases to Collections' Complete"),
                    "List Action",
                    MessageBoxButtons.OK,
                    MessageBoxIcon.Information)
            End If
        End Try

    End Sub
#End Region
End Class
