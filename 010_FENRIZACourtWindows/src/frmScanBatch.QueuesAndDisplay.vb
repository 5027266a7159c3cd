' Drives the scan batch form's display and its queue workflow. DisplayBatch is the central
' refresh: it loads the batch type's docket codes, shapes buttons and grid columns for the active
' queue type, shows who holds the batch, and reloads the grid, or clears everything when ScanBatch
' is Nothing. FinalizeBatch, MoveNextQueue, CompleteQueue and CheckInBatch change the batch's
' queue or check-out state through ScanBatch and each ends by calling DisplayBatch. The shared
' state is the ScanBatch and CaseDocket properties, the grid fg and the _Scanning, _editing and
' _gridLoading flags, which mark programmatic row changes.
Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo
Imports FENRIZA.Court.CivilTraffic
Imports C1.Win.C1FlexGrid
Imports System.Text
Imports System.Math
Imports System.IO.Compression
Imports FENRIZA.Scanner
Imports FENRIZA.Imaging.UI
Imports FENRIZA.Court.Windows.Util
Imports FENRIZA.Court.Business.ScanListeners

Partial Public Class frmScanBatch
    Inherits FENRIZAForm

#Region " Private Fields "

#End Region

#Region " Controls "

#End Region

#Region " Private Methods "

    Private Sub SetUpFormPerQueueType(ByVal pScanBatch As cScanBatch)
        Dim lCurrentQueue As cScanBatchQueueType

        ' With no batch or no active queue the form is left with only New Batch usable, so a batch
        ' must be opened before any queue action.
        If ScanBatch Is Nothing OrElse pScanBatch.ActiveQueue Is Nothing Then
            ClearGrid()
            Viewer.ClearViewer()
            utmMain.Enabled = False
            fg.Enabled = False
            Viewer.Enabled = False
            btnNewBatch.Enabled = True

            Exit Sub
        End If

        lCurrentQueue = ScanBatch.ActiveQueue.ParentScanBatchQueueType

        ' Converts the queue type's view style by its name; Enum.Parse throws if that name is not
        ' a member of eViewStyle.
        ViewStyle = [Enum].Parse(GetType(eViewStyle), lCurrentQueue.ViewStyle.ToString())

        ' The scan menu stays usable if the queue type grants any one of the four image rights,
        ' even when the matching individual buttons below are disabled.
        mnuScan.Enabled = CurrentQueueType.CanAllowAnyOf("ScanImages,AddImages,RemoveImages,RescanImages")
        btnChangeBatchFileDate.Visible = ScanBatch.ImprintImage

        btnAddToBatch.Enabled = CurrentQueueType.CanAllow("AddImages")
        btnDeletePage.Enabled = CurrentQueueType.CanAllow("RemoveImages")
        btnRescanPage.Enabled = CurrentQueueType.CanAllow("RescanImages")
        btnInsertPage.Enabled = CurrentQueueType.CanAllow("AddImages")
        btnAppendPage.Enabled = CurrentQueueType.CanAllow("AddImages")

        btnNewBatch.Enabled = False
        AllowEditDocketInfo = lCurrentQueue.EditDocketInfo
        Viewer.RedactingVisible = CurrentQueueType.CanAllow("RedactImages")
        If lCurrentQueue.ShowImageControl = False Then
            pnlHolder.Visible = False
        Else
            pnlHolder.Visible = True
            ' Restores the saved layout of the image panel only when it is shown.
            PersistUI.PersistLoadControlData(pnlHolder, String.Empty)
        End If

        If lCurrentQueue.VerifyImageCount Then
            btnAcceptImageCount.Visible = True
        Else
            btnAcceptImageCount.Visible = False
        End If

        ' Bad image and merge apply only to ordinary batches; docket-only and
        ' scan-images-to-dockets-only batches get Delete instead.
        btnBadImage.Visible = (ScanBatch.ScanBatchType.DocketsOnly = False AndAlso ScanBatch.ScanBatchType.ScanImagesToDocketsOnlyBatch = False)
        btnMergeDocket.Visible = (ScanBatch.ScanBatchType.DocketsOnly = False AndAlso ScanBatch.ScanBatchType.ScanImagesToDocketsOnlyBatch = False)

        btnDelete.Visible = ScanBatch.ScanBatchType.DocketsOnly OrElse ScanBatch.ScanBatchType.ScanImagesToDocketsOnlyBatch
        ToolStripSeparator2.Visible = btnDelete.Visible
        btnPrintLabel.Visible = ScanBatch.ScanBatchType.DocketsOnly
        btnPrintAllLabels.Visible = ScanBatch.ScanBatchType.DocketsOnly

        btnStartDocket.Visible = lCurrentQueue.EditDockets OrElse lCurrentQueue.CreateDockets

        ' Column 5 holds the delimited case number and columns 6 to 9 the single case number, so
        ' exactly one of the two is shown; any other format leaves their visibility unchanged.
        Select Case lCurrentQueue.eCaseNumberFormat
            Case cScanBatchQueueType.enumCaseNumberFormat.SingleCaseNumber
                fg.Cols(6).Visible = True
                fg.Cols(7).Visible = True
                fg.Cols(8).Visible = True
                fg.Cols(9).Visible = True
                fg.Cols(5).Visible = False
            Case cScanBatchQueueType.enumCaseNumberFormat.Delimeted
                fg.Cols(6).Visible = False
                fg.Cols(7).Visible = False
                fg.Cols(8).Visible = False
                fg.Cols(9).Visible = False
                fg.Cols(5).Visible = True
        End Select

        fg.Cols(18).Visible = lCurrentQueue.AllowMultiUser
        fg.Cols(17).Visible = lCurrentQueue.ShowCaseFileLocation

        ' Repaints columns 5 through 9 for every row so the changed visibility shows at once.
        fg.Invalidate(0, 5, fg.Rows.Count - 1, 9)
        fg.Update()
    End Sub

    ''' <summary>
    ''' Shows one column set for document view and another for docket view; columns 16, 17 and 10
    ''' are set from the queue type and global settings whatever the style.
    ''' </summary>
    Private Sub SetViewStyle()
        Select Case ViewStyle
            Case eViewStyle.Document
                fg.Cols(3).Visible = True
                fg.Cols(6).Visible = False
                fg.Cols(7).Visible = False
                fg.Cols(8).Visible = False
                fg.Cols(9).Visible = False
                fg.Cols(4).Visible = False
                fg.Cols(11).Visible = False
                fg.Cols(13).Visible = False
                fg.Cols(14).Visible = False
            Case eViewStyle.Docket
                fg.Cols(3).Visible = False
                fg.Cols(6).Visible = True
                fg.Cols(7).Visible = True
                fg.Cols(8).Visible = True
                fg.Cols(9).Visible = True
                fg.Cols(4).Visible = True
                fg.Cols(11).Visible = True
                ' Columns 13 and 14 appear only for docket-only or scan-images-to-dockets-only
                ' batches, and column 15 only for the latter; with no batch all three are hidden.
                If ScanBatch IsNot Nothing Then
                    If ScanBatch.ScanBatchType.DocketsOnly OrElse ScanBatch.ScanBatchType.ScanImagesToDocketsOnlyBatch Then
                        fg.Cols(13).Visible = True
                        fg.Cols(14).Visible = True
                        If ScanBatch.ScanBatchType.ScanImagesToDocketsOnlyBatch Then
                            fg.Cols(15).Visible = True
                        Else
                            fg.Cols(15).Visible = False
                        End If
                    Else
                        fg.Cols(13).Visible = False
                        fg.Cols(14).Visible = False
                        fg.Cols(15).Visible = False
                    End If
                Else
                    fg.Cols(13).Visible = False
                    fg.Cols(14).Visible = False
                    fg.Cols(15).Visible = False
                End If
        End Select
        fg.Cols(16).Visible = CurrentQueueType.ShowReferenceNumberField
        fg.Cols(17).Visible = CurrentQueueType.ShowCaseFileLocation
        fg.Cols(10).Visible = CourtGlobal.Globals.Settings.ShowBatchScanningExtraDocketCodeColumn
    End Sub

    ''' <summary>
    ''' A case is assignable only if it can be updated and, when it has been consolidated or
    ''' transferred (target ID above 0), its court type permits editing such cases. Example:
    ''' CanUpdate True, ConsolidatedToCaseID 42, AllowEditForConsolidatedCase False gives False.
    ''' </summary>
    Private Function CanAssignToCase(ByVal targetCase As cCase) As Boolean
        If targetCase.CourtType Is Nothing Then
            ' The court type is not attached, so a fresh one is loaded by ID; with no court type
            ' ID only CanUpdate decides.
            If targetCase.CourtTypeID > 0 Then
                Dim courtType As New cCourtType(CourtGlobal.DataLayer.DataBase, CourtGlobal.DataLayer.Globals)

                courtType.Load(targetCase.CourtTypeID)

                Return targetCase.CanUpdate AndAlso _
                    (targetCase.ConsolidatedToCaseID <= 0 OrElse _
                     courtType.AllowEditForConsolidatedCase) AndAlso _
                    (targetCase.TransferredToCaseID <= 0 OrElse _
                     courtType.AllowEditForTransferredCase)
            Else
                Return targetCase.CanUpdate
            End If
        Else
            Return targetCase.CanUpdate AndAlso _
                    (targetCase.ConsolidatedToCaseID <= 0 OrElse _
                     targetCase.CourtType.AllowEditForConsolidatedCase) AndAlso _
                    (targetCase.TransferredToCaseID <= 0 OrElse _
                     targetCase.CourtType.AllowEditForTransferredCase)
        End If
    End Function

    ''' <summary>
    ''' Adds a named grid style copied from the normal style, with a yellow background and no
    ''' border.
    ''' </summary>
    Private Sub CreateStyles()
        Dim cutPasteStyle As CellStyle
        cutPasteStyle = fg.Styles.Add("CutPasteRow", fg.Styles.Normal)
        cutPasteStyle.BackColor = Color.Yellow
        cutPasteStyle.Border.Style = BorderStyleEnum.None
    End Sub

    Private Sub FinalizeBatch()
        ' Commits any open cell edit before the queue is completed, and only while the grid still
        ' exists, since this can run while the form is closing.
        If fg Is Nothing = False AndAlso fg.IsDisposed = False AndAlso fg.Disposing = False Then
            fg.FinishEditing()
        End If

        ' Order matters: the active queue is stamped complete with the database time, then the
        ' batch is finalized, then checked in without keeping it open for other users.
        ScanBatch.CompleteActiveQueue(CourtGlobal.DataBase.GetCurrentDateTime)
        ScanBatch.FinalizeBatch()
        ScanBatch.CheckInBatch(False)

        CheckToDisposeScanBatch()

        ScanBatch = Nothing
        DisplayBatch()
    End Sub

    ''' <summary>
    ''' Returns True at once when the user's rights check on "MoveToNextqueue" passes; otherwise any
    ''' grid row after row 0 whose column 2 converts to True blocks the move.
    ''' </summary>
    Private Function CanMoveToNextQueue() As Boolean
        Dim oRow As Row
        If CourtGlobal.CurrentUser.Rights.OnlyCanAccess("MoveToNextqueue") Then
            Return True
        Else
            For Each oRow In fg.Rows
                If oRow.Index >= 1 Then
                    ' Convert.ToBoolean turns an empty (Nothing) cell into False, so such a row
                    ' does not block.
                    If Convert.ToBoolean(oRow(2)) Then
                        Return False
                    End If
                End If
            Next

        End If
        Return True
    End Function

    Private Sub MoveNextQueue()
        Dim queue As cScanBatchQueueType
        If CurrentQueueType.RequireViewEveryImage Then
            If CanMoveToNextQueue() = False Then
                MessageBox.Show("This queue requires all documents to be viewed, please view all the documents before moving to next queue.", "Cannot Move Queue", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Exit Sub
            End If
        End If


        ' The next queue is looked up before the current one is completed, so when none exists the
        ' batch stays in its current queue.
        queue = CourtGlobal.Globals.ScanBatchTypes(ScanBatch.ScanBatchTypeID).ScanBatchQueueTypes.GetNextQueueTypeInSequence(CurrentQueueType)

        If queue Is Nothing Then
            MessageBox.Show("Could not find next queue!", "Cannot Move Queue", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ScanBatch.CompleteActiveQueue(CourtGlobal.DataBase.GetCurrentDateTime)
        ScanBatch.OpenQueue(queue, True)
        DisplayBatch()
        CourtGlobal.HandleToMainForm.utMDI.TabGroups(0).SelectedTab = CourtGlobal.HandleToMainForm.GetTabByType(GetType(frmScanBatch))
        ' Clearing the row first makes the following move to the first data row a real row change
        ' even if that row was already selected.
        fg.Row = -1
        If fg.Rows.Count > fg.Rows.Fixed Then
            fg.Row = fg.Rows.Fixed
        End If
    End Sub

    ''' <summary>
    ''' Unlike MoveNextQueue, this completes the current queue first, opens the next queue only if
    ''' one exists, and then checks the batch in and releases it from the form.
    ''' </summary>
    Private Sub CompleteQueue()
        Dim queue As cScanBatchQueueType

        If CurrentQueueType.RequireViewEveryImage Then
            If CanMoveToNextQueue() = False Then
                MessageBox.Show("This queue requires all documents to be viewed, please view all the documents before completing this queue.", "Cannot Complete Queue", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Exit Sub
            End If
        End If

        ScanBatch.CompleteActiveQueue(CourtGlobal.DataBase.GetCurrentDateTime)
        queue = CourtGlobal.Globals.ScanBatchTypes(ScanBatch.ScanBatchTypeID).ScanBatchQueueTypes.GetNextQueueTypeInSequence(CurrentQueueType)
        If queue Is Nothing = False Then
            ScanBatch.OpenQueue(queue, True)
        End If
        ScanBatch.CheckInBatch(False)

        CheckToDisposeScanBatch()

        ScanBatch = Nothing
        DisplayBatch()
    End Sub

    Private Sub SetupCaseNumberTextBox()
        ' Creates the text box once and reuses it afterwards.
        If _caseNumberTextBox Is Nothing Then _caseNumberTextBox = New TextBox
    End Sub

    ''' <summary>
    ''' Appends scanned pages after the last visible grid row's docket, or to a newly created docket
    ''' when the grid has no rows or that row has no document.
    ''' </summary>
    Private Sub AddToBatch()
        Dim lCurrentRow As Integer

        If ScanBatch Is Nothing = False Then

            _Scanning = True

            lCurrentRow = 0
            If fg.Rows.Count > fg.Rows.Fixed Then
                lCurrentRow = fg.Rows.Count - 1

                ' Walks up from the bottom row to the last row that is not hidden.
                Do While fg.Rows(lCurrentRow).Visible = False
                    lCurrentRow -= 1
                Loop

                fg.Row = lCurrentRow

                Dim lDocument As cDocument

                lDocument = CType(fg.Rows(lCurrentRow).UserData, cDocument)

                If lDocument Is Nothing = False Then
                    ' The row's document points to its docket through SourceTableID; the viewer
                    ' page is set to that docket's page count so new pages land after the existing
                    ' ones.
                    CaseDocket = ScanBatch.CaseDockets.Item(lDocument.SourceTableID)
                    Viewer.PageNumber = CaseDocket.Documents(0).Count
                    lDocument = Nothing
                End If
            End If

            If CaseDocket Is Nothing Then
                CreateCaseDocketRecord()
            End If

            ' Scan-images-to-dockets-only batches scan fresh pages; every other type appends to
            ' the current docket.
            If ScanBatch.ScanBatchType.ScanImagesToDocketsOnlyBatch Then
                MyScanMode = ScanMode.Scan
            Else
                MyScanMode = ScanMode.AppendPage
            End If

            Call StartScanning(False, True, True, False)

            ' The flag is raised again while the previous row is reselected, so row-change
            ' handling can tell this is not a user selection, and cleared afterwards.
            _Scanning = True
            If lCurrentRow > 0 Then
                fg.RowSel = lCurrentRow
                fg.Row = lCurrentRow
            End If

            _Scanning = False
        End If
    End Sub

    Private Sub CheckInBatch()
        Dim blnAllowCheckin As Boolean
        Try
            Application.UseWaitCursor = True

            blnAllowCheckin = False
            ' If the queue type cannot be read, the batch is checked in as single-user.
            Try
                blnAllowCheckin = CurrentQueueType.AllowMultiUser
            Catch

            End Try

            ScanBatch.CheckInBatch(blnAllowCheckin)

            ' Every document of every docket is saved and then disposed, followed by the document
            ' collections and the docket collection, before the form lets go of the batch.
            If ScanBatch.CaseDockets Is Nothing = False Then
                ScanBatch.CaseDockets.Save()
                For Each docket As cCaseDocket In ScanBatch.CaseDockets
                    For Each piece As cDocument In docket.Documents(0)
                        piece.Save()
                        piece.Dispose()
                    Next
                    docket.Documents(0).Dispose()
                Next
                ScanBatch.CaseDockets.Dispose()
            End If

            CheckToDisposeScanBatch()

            CaseDocket = Nothing
            CurrentDocument = Nothing

            ScanBatch = Nothing
            DisplayBatch()
        Finally
            Application.UseWaitCursor = False
        End Try
    End Sub

    Private Sub DisplayBatch()
        If ScanBatch Is Nothing = False Then
            Try
                Application.UseWaitCursor = True
                If Not ScanBatch Is Nothing AndAlso Not ScanBatch.ScanBatchType Is Nothing Then
                    SetDocketCodeGroup(ScanBatch.ScanBatchType.DocketCodeGroup)
                End If

                SetUpFormPerQueueType(ScanBatch)

                ' Looks up the user holding the check-out to show their login.
                Dim lParty As New cParty(CourtGlobal.DataBase, CourtGlobal.Globals)

                lParty.Load(ScanBatch.CheckedOutByUserID)

                lblCheckedOutStatus.Text = String.Format("Batch checked out by {0} in {1} queue.", lParty.UserLogin, CurrentQueueType.ScanBatchQueueTypeKey)

                ' Builds text like "Batch Type: CODE   Batch: 12   Queue: KEY", three spaces
                ' between parts.
                Dim st As New StringBuilder
                With st
                    .Append("Batch Type: " + CourtGlobal.Globals.ScanBatchTypes(ScanBatch.ScanBatchTypeID).ScanBatchTypeCode)

                    .Append("  ")
                    .Append(" Batch: " + ScanBatch.ID.ToString())
                    .Append("  ")
                    .Append(" Queue: " + ScanBatch.ActiveQueue.ParentScanBatchQueueType.ScanBatchQueueTypeKey)
                End With

                btnBatchInfo.Visible = True
                btnBatchInfo.Text = st.ToString

                LoadGrid(True)

                ' The flags are cleared so the row changes below are handled as normal selections.
                _editing = False
                _gridLoading = False
                Grid.Row = -1
                ' An empty docket-only batch has no row to select, so the document indicator is
                ' set directly.
                If Not CurrentQueueType Is Nothing AndAlso CourtGlobal.Globals.ScanBatchTypes(CurrentQueueType.ScanBatchTypeID).DocketsOnly AndAlso Grid.Rows.Count = Grid.Rows.Fixed Then
                    SetDocumentIndicator()
                End If

                If Grid.Rows.Count > Grid.Rows.Fixed Then
                    Grid.Row = Grid.Rows.Fixed
                End If

                btnPrintLabel.Enabled = CurrentQueueType.AllowPrintDocketLabel
                btnPrintAllLabels.Enabled = CurrentQueueType.AllowPrintDocketLabel
                ' Auto printing is only ever switched on here; when the queue does not auto print,
                ' the previous setting is kept.
                If CurrentQueueType.AllowPrintDocketLabel Then
                    If CurrentQueueType.AutoPrintDocketLabel Then
                        _autoPrintDocketLabels = True

                        If _autoPrintDocketLabels Then
                            btnAutoLabels.Image = My.Resources.Check_16
                        Else
                            btnAutoLabels.Image = Nothing
                        End If
                    End If
                End If
            Finally
                Application.UseWaitCursor = False
                _editing = False
                _gridLoading = False
            End Try
        Else
            ClearGrid()
            Viewer.ClearViewer()
            lblCheckedOutStatus.Text = "NO BATCH"
            btnBatchInfo.Visible = False
            CaseDocket = Nothing
        End If
        ' Runs in both branches so the assign buttons always match the current batch state.
        SetAssignButtons()
    End Sub

    ''' <summary>
    ''' Loads the docket codes of the given docket code group together with the docket codes that belong to no group.
    ''' An empty group releases the loaded docket codes.
    ''' </summary>
    ''' <param name="docketCodeGroup">The docket code group of the batch type.</param>
    Private Sub SetDocketCodeGroup(ByVal docketCodeGroup As String)
        ' The group must not be Nothing, since its Length is read.
        If docketCodeGroup.Length > 0 Then
            ' The previous code set is disposed before being replaced so only one is held at a
            ' time.
            If _docketGroupDockets IsNot Nothing Then
                _docketGroupDockets.Dispose()
                _docketGroupDockets = Nothing
            End If

            _docketGroupDockets = New cDocketCodes(CourtGlobal.DataBase, CourtGlobal.Globals)
            ' Single quotes are doubled so the group fits in the SQL literal; group A'B becomes
            ' 'A''B'. Codes with a null or empty group are included, sorted by DocketCode.
            _docketGroupDockets.Load(String.Format("SELECT {0} FROM {1} WHERE DocketCodeGroup = '{2}' OR ISNULL(DocketCodeGroup,'') = '' ORDER BY DocketCode", _
                                                      _docketGroupDockets.GetCSVListofDBFields, _docketGroupDockets.GetTableName, docketCodeGroup.Trim.Replace("'", "''")))
        Else
            If _docketGroupDockets IsNot Nothing Then
                _docketGroupDockets.Dispose()
                _docketGroupDockets = Nothing
            End If

        End If
    End Sub


#End Region

End Class
