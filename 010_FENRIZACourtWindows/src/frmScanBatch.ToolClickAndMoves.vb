' Handles the scan batch form's toolbar and menu actions. utmMain_ToolClick takes clicks from the
' main strip and the scan, queue-action and move-document drop-downs, and picks an action by the
' clicked item's name. The visibility helpers find each tool through GetToolByName.
' CheckForCompletedQueue decides whether the loaded batch is finalized, moved to its next queue or
' checked in, and sets ScanBatch to Nothing when the batch is released. The two move commands each
' choose a target batch ID in a dialog and hand it to MoveDocToBatch, which moves the current
' CaseDocket's grid rows and record.
Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo
Partial Public Class frmScanBatch
  Inherits FENRIZAForm

#Region "Actions"

  ''' <summary>
  ''' Shows each mnuQueueAction item whose lower-cased name appears in pkeys and hides the rest.
  ''' Array.IndexOf compares strings by default equality, so only lower-case keys ever match.
  ''' </summary>
  Private Sub SetToolsVisibleInActionPopUpMenu(pkeys As String())
    Dim lpos As Integer = -1
    Dim lvisible As Boolean = False
    For Each litem As ToolStripItem In mnuQueueAction.DropDownItems
      lpos = Array.IndexOf(pkeys, litem.Name.ToLower)
      ' IndexOf returns -1 when the name is absent and otherwise an index below pkeys.Length, so
      ' this test is simply "was found".
      If lpos >= 0 AndAlso lpos < pkeys.Length Then
        lvisible = True
      Else
        lvisible = False
      End If
      ' A drop-down item that is not a separator and is not one of the cases in GetToolByName
      ' makes that lookup show its "could not find" message.
      SetToolVisibility(litem.Name, lvisible)
    Next
  End Sub

  ''' <summary>
  ''' Gives every listed key the same visibility. Separator and unknown names are handled per key in
  ''' SetToolVisibility.
  ''' </summary>
  Private Sub SetToolsVisibility(pkeys As String(), pvisible As Boolean)
    For Each lkey As String In pkeys
      SetToolVisibility(lkey, pvisible)
    Next
  End Sub

  Private Sub SetToolVisibility(pKey As String, pvisible As Boolean)
    ' Any name containing "separator", in any case, is skipped, so separators never reach
    ' GetToolByName and never raise its message.
    If pKey.ToLower.Contains("separator") = False Then
      Dim litem As ToolStripItem = GetToolByName(pKey)
      ' GetToolByName returns Nothing for unknown names, so nothing is changed for them.
      If litem IsNot Nothing Then
        litem.Visible = pvisible
      End If
    End If
  End Sub

  ''' <summary>
  ''' Looks up a tool case-insensitively by comparing the lowered name with each known tool's
  ''' lowered Name. The cases are tested in order and the first match wins.
  ''' </summary>
  Private Function GetToolByName(name As String) As ToolStripItem
    Dim lresult As ToolStripItem = Nothing
    Dim lname As String = name.ToLower
    Select Case lname
      Case btnSelectScanner.Name.ToLower
        lresult = btnSelectScanner
      Case btnChangeBatchFileDate.Name.ToLower
        lresult = btnChangeBatchFileDate
      Case btnNewBatch.Name.ToLower
        lresult = btnNewBatch
      Case btnMergeDocket.Name.ToLower
        lresult = btnMergeDocket
      Case btnStartDocket.Name.ToLower
        lresult = btnStartDocket
      Case btnRescanPage.Name.ToLower
        lresult = btnRescanPage
      Case btnRescanDocument.Name.ToLower
        lresult = btnRescanDocument
      Case btnInsertPage.Name.ToLower
        lresult = btnInsertPage
      Case btnAppendPage.Name.ToLower
        lresult = btnAppendPage
      Case btnShowUI.Name.ToLower
        lresult = btnShowUI
      Case btnAddToBatch.Name.ToLower
        lresult = btnAddToBatch
      Case btnDeletePage.Name.ToLower
        lresult = btnDeletePage
      Case btnMoveNextQueue.Name.ToLower
        lresult = btnMoveNextQueue
      Case btnCompleteQueue.Name.ToLower
        lresult = btnCompleteQueue
      Case btnFinalize.Name.ToLower
        lresult = btnFinalize
      Case btnCheckInBatch.Name.ToLower
        lresult = btnCheckInBatch
      Case btnRefresh.Name.ToLower
        lresult = btnRefresh
      Case btnBadImage.Name.ToLower
        lresult = btnBadImage
      Case btnPrintSummary.Name.ToLower
        lresult = btnPrintSummary
      Case btnAcceptImageCount.Name.ToLower
        lresult = btnAcceptImageCount
      Case btnDelete.Name.ToLower
        lresult = btnDelete
      Case btnPrintLabel.Name.ToLower
        lresult = btnPrintLabel
      Case btnPrintAllLabels.Name.ToLower
        lresult = btnPrintAllLabels
      Case btnCaseStyle.Name.ToLower
        lresult = btnCaseStyle
      Case btnAutoLabels.Name.ToLower
        lresult = btnAutoLabels
      Case btnAssignReferenceNumber.Name.ToLower
        lresult = btnAssignReferenceNumber
      Case btnUnassignReferenceNumber.Name.ToLower
        lresult = btnUnassignReferenceNumber
      Case btnMoveNewBatch.Name.ToLower
        lresult = btnMoveNewBatch
      Case btnMoveOldBatch.Name.ToLower
        lresult = btnMoveOldBatch
      Case btnStampAllImages.Name.ToLower
        lresult = btnStampAllImages
      Case btnCopyPreviousDocketCode.Name.ToLower
        lresult = btnCopyPreviousDocketCode
      Case btnCopyPreviousCase.Name.ToLower
        lresult = btnCopyPreviousCase
      Case btnCopyBoth.Name.ToLower
        lresult = btnCopyBoth
      Case mnuQueueAction.Name.ToLower
        lresult = mnuQueueAction
      Case Else
        ' For an unknown name the user sees this message and the function returns Nothing.
        MessageBox.Show("could not find a tool for name = " & name.ToLower)
    End Select
    Return lresult
  End Function

#End Region

  ''' <summary>
  ''' Returns True only when the user accepts one of the offered actions: finalize, move to the next
  ''' queue, or check in. Returns False when no batch is loaded or every prompt is declined.
  ''' Finalizing is offered first, and every other step depends on its outcome.
  ''' </summary>
  Private Function CheckForCompletedQueue() As Boolean
    Dim lresult As Boolean
    If ScanBatch Is Nothing Then
      lresult = False
    Else
      Dim lwasHandled As Boolean = False
      Dim lisDoneWithQueue As Boolean = ScanBatch.IsDoneWithQueue(CurrentQueueType)
      Dim lisReadyToFinalize As Boolean = ScanBatch.IsReadyToFinalize(CurrentQueueType)
      Dim lhasFinalized As Boolean = False
      If lisReadyToFinalize Then
        ' The Finalize button follows the queue's permission whatever the user answers below.
        btnFinalize.Enabled = CurrentQueueType.CanAllow("FinalizeBatch")
        If MessageBox.Show("This batch is ready to finalize.  Would you like to finalize this batch now?",
                           "Ready To Finalize",
                           MessageBoxButtons.YesNo,
                           MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
          'the batch was finalized
          lhasFinalized = ScanBatch.FinalizeBatch()
          ' ScanBatch is saved and cleared even when FinalizeBatch returns False, so the queue
          ' branch below is skipped in either case.
          ScanBatch.Save()
          CheckToDisposeScanBatch()
          ScanBatch = Nothing
          lwasHandled = True
        End If
      End If

      ' Runs only when the queue is done, the batch was not finalized and the batch is still
      ' loaded.
      If lisDoneWithQueue And Not lhasFinalized AndAlso ScanBatch IsNot Nothing Then
        Dim lnextQueueType As cScanBatchQueueType = ScanBatch.GetNextQueueType(CurrentQueueType)
        Dim ldonechecking As Boolean = False
        'checking rights to access the next queue
        If lnextQueueType IsNot Nothing AndAlso CourtGlobal.Database.CurrentUser.Rights.CanAccess(lnextQueueType.RightName) Then

          ' Declining here sets ldonechecking, so the user is asked about check-in next. For
          ' example, declining both prompts returns False and leaves the batch loaded.
          If (MessageBox.Show(String.Format("This batch Complete. Would you like to move to the {0} queue?", lnextQueueType.ScanBatchQueueTypeKey),
                              "Batch Complete", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)) = System.Windows.Forms.DialogResult.Yes Then
            ' The active queue is completed with database time, the next queue is opened, and the
            ' batch is saved. ScanBatch stays loaded on this path.
            ScanBatch.CompleteActiveQueue(CourtGlobal.Database.GetCurrentDateTime)
            ScanBatch.OpenQueue(lnextQueueType, True)
            ScanBatch.Save()
            lwasHandled = True
          Else
            ldonechecking = True
          End If
        Else
          ldonechecking = True
        End If
        If ldonechecking Then
          If (MessageBox.Show("This batch is complete. Would you like to check in?",
                              "Batch Complete", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)) = System.Windows.Forms.DialogResult.Yes Then
            ' The check-in path completes the queue, saves, disposes and clears the batch.
            ScanBatch.CompleteActiveQueue(CourtGlobal.Database.GetCurrentDateTime)
            ScanBatch.Save()
            CheckToDisposeScanBatch()
            ScanBatch = Nothing
            lwasHandled = True
          End If
        End If
        lnextQueueType = Nothing
      End If
      lresult = lwasHandled
    End If

    Return lresult
  End Function

  Private Sub mnuScan_DropDownOpening(sender As Object, e As System.EventArgs) Handles mnuScan.DropDownOpening
    ' The scan drop-down's options are rebuilt every time it is about to open.
    SetOptionsInScanDropdown()
  End Sub

  Private Sub utmMain_ToolClick(sender As System.Object, e As ToolStripItemClickedEventArgs) Handles utmMain.ItemClicked, mnuMoveDoc.DropDownItemClicked, mnuQueueAction.DropDownItemClicked, mnuScan.DropDownItemClicked
    Try

      ' Disabling the main strip blocks further clicks while an action runs. The Finally block
      ' turns it back on even when the action throws.
      utmMain.Enabled = False

      ' Every click except one on mnuScan itself closes the scan drop-down.
      If e.ClickedItem.Name <> "mnuScan" Then
        mnuScan.HideDropDown()
      End If
      ' Each Case accepts either a fixed key or the control's actual Name. btnImport is matched
      ' only by its Name.
      Select Case e.ClickedItem.Name

        Case "Select Scanner".ToLower, btnSelectScanner.Name
          Scan1.SelectScanner()
        Case "Change Batch File Date".ToLower, btnChangeBatchFileDate.Name
          ChangeFileDate()
        Case "newbatch", btnNewBatch.Name
          StartNewScanBatch(0)
        Case "mergedocket", btnMergeDocket.Name
          RemoveDocumentIndicator()
        Case "startdocket", btnStartDocket.Name
          SetDocumentIndicator()
        Case "rescanpage", btnRescanPage.Name
          ReScanPage()
        Case "rescandocument", btnRescanDocument.Name
          ReScanDocument()
        Case "insertpage", btnInsertPage.Name
          InsertNewPage()
        Case "appendpage", btnAppendPage.Name
          AppendNewPage()
        Case "btnshowui", btnShowUI.Name
          ' Toggles the scanner interface flag, passes it to Scan1, and shows the button green
          ' while it is on.
          _showUI = Not _showUI
          Scan1.ShowUI = _showUI
          btnShowUI.BackColor = If(_showUI = True, Color.LightGreen, Color.Transparent)
        Case "addtobatch", btnAddToBatch.Name
          AddToBatch()
        Case "delete", btnDeletePage.Name
          DeleteDocumentFromBatch()
        Case "movenextqueue", btnMoveNextQueue.Name
          MoveNextQueue()
        Case "completequeue", btnCompleteQueue.Name
          CompleteQueue()
        Case "finalize", btnFinalize.Name
          FinalizeBatch()
        Case "checkinbatch", btnCheckInBatch.Name
          CheckInBatch()
        Case "refresh", btnRefresh.Name
          LoadGrid(False)
        Case "badimage", btnBadImage.Name
          MarkBadImage()
        Case "printsummary", btnPrintSummary.Name
          PrintSummary()
        Case "btnacceptimagecount", btnAcceptImageCount.Name
          AcceptImageCount()
        Case "btndelete", btnDelete.Name
          ' Deletes the grid's currently selected row.
          DeleteRow(fg.Row)
        Case "printlabel", btnPrintLabel.Name
          PrintLabel(True)
        Case "printalllabels", btnPrintAllLabels.Name
          PrintAllLabels()
        Case "casestyle", btnCaseStyle.Name
          TryOpenCase()
        Case "autolabels", btnAutoLabels.Name
          SetAutoPrintLabels()
        Case "assignreferencenumber", btnAssignReferenceNumber.Name
          AssignReferenceNumber()
        Case "unassignreferencenumber", btnUnassignReferenceNumber.Name
          UnAssignReferenceNumber()
        Case "movenewbatch", btnMoveNewBatch.Name
          MoveToNewBatch()
        Case "moveoldbatch", btnMoveOldBatch.Name
          MoveToOldBatch()
        Case "stampallimages", btnStampAllImages.Name
          StampAllImages()
        Case "copypreviousdocketcode", btnCopyPreviousDocketCode.Name
          CopyPrevious(True, False)
        Case "copypreviouscase", btnCopyPreviousCase.Name
          CopyPrevious(False, True)
        Case "copyboth", btnCopyBoth.Name
          CopyPrevious(True, True)
        Case btnImport.Name
          ImportFiles()
      End Select
    Catch ex As Exception
      ' Any error from an action is reported here instead of escaping the event handler.
      CourtGlobal.ShowError(ex, "")
    Finally
      utmMain.Enabled = True
    End Try

  End Sub

  ''' <summary>
  ''' Requires a selected data row holding a document. Asks for a new batch's date and rejects batch
  ''' types without queues. Then checks out the new batch, opens its first queue and saves it.
  ''' Finally shows frmBatchQueue for that batch and moves the document to whichever batch the user
  ''' confirms.
  ''' </summary>
  Private Sub MoveToNewBatch()
    Dim lrow As Integer = Grid.Row
    ' Rows below Grid.Rows.Fixed are header rows. With one fixed row, Row must be at least 1.
    If lrow >= Grid.Rows.Fixed Then
      'a row is selected
      CurrentDocument = Grid.Rows(lrow).UserData
      If CurrentDocument IsNot Nothing Then
        'a document was clicked on
        CurrentDocument.ImageStamped = False

        Try
          'Ask user for Scan Batch Date before attempting to open next batch
          Using ldialog As New frmScanBatchDate(0)
            If ldialog.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
              Exit Sub
            End If

            'check if 1st queue is defined in scan batch prior to open
            If CourtGlobal.Globals.ScanBatchTypes.Item(ldialog.ScanBatch.ScanBatchTypeID).ScanBatchQueueTypes.Count() = 0 Then
              MessageBox.Show(String.Format("Batch type {0} does not have any queues!", CourtGlobal.Globals.ScanBatchTypes.Item(ldialog.ScanBatch.ScanBatchTypeID).ScanBatchTypeCode), "Setup Problem", MessageBoxButtons.OK, MessageBoxIcon.Information)
              Exit Sub
            End If

            Dim lSBatch As cScanBatch = ldialog.ScanBatch

            'Need to checkout and open first queue prior to save
            With lSBatch
              .CheckoutBatch(False)
              ' A sequence position of 0 asks for the first queue type in the batch type's
              ' sequence.
              .OpenQueue(CourtGlobal.Globals.ScanBatchTypes.Item(.ScanBatchTypeID).ScanBatchQueueTypes.GetNextQueueTypeInSequence(.ScanBatchTypeID, 0), True)
              .Save()
            End With

            Using ldia As New frmBatchQueue(lSBatch.ScanBatchID)
              ' The document moves to the ID chosen in this dialog, which need not be the batch
              ' just created.
              If ldia.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                MoveDocToBatch(ldia.SelectedScanBatchID)
              Else
                Exit Sub
              End If
            End Using
          End Using
        Catch ex As Exception
          ' If a failure comes after Save, the new batch stays saved without the document.
          CourtGlobal.ShowError(ex, "")
        End Try

      End If
    Else
      'no row is selected
      MessageBox.Show("Please select document to move", "Select document", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End If
  End Sub

  ''' <summary>
  ''' Same selection checks as MoveToNewBatch, but an existing batch is chosen in frmBatchQueue.
  ''' </summary>
  Private Sub MoveToOldBatch()
    Dim lrow As Integer = Grid.Row
    If lrow >= Grid.Rows.Fixed Then
      'a row is selected
      CurrentDocument = Grid.Rows(lrow).UserData
      If CurrentDocument IsNot Nothing Then
        'a document was clicked on
        CurrentDocument.ImageStamped = False
        Using ldia As New frmBatchQueue()
          If ldia.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            MoveDocToBatch(ldia.SelectedScanBatchID)
          End If
        End Using

      End If
    Else
      'no row is selected
      MessageBox.Show("Please select document to move", "Select document", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End If
  End Sub

  ''' <summary>
  ''' An ID of zero or less means no batch was chosen. Otherwise the target batch is loaded and
  ''' refreshed. Then every grid row of the current CaseDocket is moved to it, once the batch is
  ''' known not to be checked out by someone else and the user has confirmed.
  ''' </summary>
  Private Sub MoveDocToBatch(scanBatchID As Integer)
    If scanBatchID > 0 Then
      Dim lbatch As New cScanBatch(CourtGlobal.Database, CourtGlobal.Globals)
      lbatch.Load(scanBatchID)

      'Refresh the batch so that we are guaranteed to have an updated LastUpdateDateTime column in order to detect concurrency conflicts.
      lbatch.Refresh()

      ' The move continues when the batch is not checked out or is checked out by the current
      ' user.
      If lbatch.IsCheckedOut = True AndAlso Not lbatch.IsCheckedOutBy(CourtGlobal.Database.CurrentUser.PartyID) Then
        Dim user As New cParty(CourtGlobal.Database, CourtGlobal.Globals)
        user.Load(lbatch.CheckedOutByUserID)
        MessageBox.Show(String.Format("Batch {1} is currently checked out to {0} and cannot be modified", user.UserLogin, scanBatchID), "Cannot Open", MessageBoxButtons.OK, MessageBoxIcon.Information)
        user.Dispose()
        Exit Sub
      End If
      ' The confirmation defaults to No.
      If MessageBox.Show("Are you sure you wish to move this document?", "Move Entire Document", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
        If CaseDocket IsNot Nothing Then
          Dim lcaseDocket As cCaseDocket = Nothing
          Dim lmoveList As New List(Of Integer)
          For lrow As Integer = 0 To fg.Rows.Count - 1
            ' Column 12 holds each row's cCaseDocket. TryCast yields Nothing for rows without one.
            lcaseDocket = TryCast(fg.Rows(lrow)(12), cCaseDocket)
            If lcaseDocket IsNot Nothing Then
              If lcaseDocket.ID = CaseDocket.ID Then
                lmoveList.Add(lrow)
              End If
            End If
          Next
          ' Rows are removed from the highest index down so earlier removals don't shift later
          ' indices. For matches at rows 3, 4 and 5, removing 3 first would move the old row 4 to
          ' index 3.
          For lpos As Integer = lmoveList.Count - 1 To 0 Step -1
            fg.Rows.Remove(lmoveList(lpos))
          Next
          ' The record is reassigned and saved before it is taken out of the in-memory batch.
          CaseDocket.ScanBatchID = scanBatchID
          CaseDocket.Save()
          ScanBatch.CaseDockets.Remove(CaseDocket)
          ' A row index of -1 leaves no row selected after the removal.
          fg.Row = -1
        End If
      End If
    Else
      MessageBox.Show("Please select a batch.", "Select Batch", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End If
  End Sub

  Private Sub SetAssignButtons()
    ' Both reference number buttons stay hidden unless the docket has a positive CaseID and its
    ' case is in the batch's global cases.
    If Not CaseDocket Is Nothing AndAlso _
        CaseDocket.CaseID > 0 AndAlso _
        Not ScanBatch Is Nothing AndAlso _
        ScanBatch.GlobalCasesContains(CaseDocket.CaseID) IsNot Nothing Then
      ' When the court type assigns reference numbers, exactly one button shows, depending on the
      ' docket's current flag.
      If CourtGlobal.Globals.CourtTypes(cCase.CourtTypeIDByCaseID(CaseDocket.CaseID)).AssignReferenceNumbers Then
        btnAssignReferenceNumber.Visible = (Not CaseDocket.AssignReferenceNumber)
        btnUnassignReferenceNumber.Visible = CaseDocket.AssignReferenceNumber
      Else
        btnAssignReferenceNumber.Visible = False
        btnUnassignReferenceNumber.Visible = False
      End If
    Else
      'the case is not loaded in the global collection
      btnAssignReferenceNumber.Visible = False
      btnUnassignReferenceNumber.Visible = False
    End If
  End Sub

  ''' <summary>
  ''' Opens the global case and sets the flag on its copy of this docket. Copies that docket's
  ''' reference number back, then always closes the case. Errors are swallowed, and the local flag
  ''' and buttons change even when the case could not be opened, in which case ReferenceNumber keeps
  ''' its old value.
  ''' </summary>
  Private Sub AssignReferenceNumber()
    If CaseDocket IsNot Nothing Then
      Dim lcase As cCase = Nothing
      Try
        lcase = CourtGlobal.Globals.OpenGlobalCase(CaseDocket.CaseID)
        If lcase IsNot Nothing Then
          lcase.CaseDockets.Item(CaseDocket.ID).AssignReferenceNumber = True
          CaseDocket.ReferenceNumber = lcase.CaseDockets.Item(CaseDocket.ID).ReferenceNumber
        End If
      Catch ex As Exception
        'noop
      Finally
        If lcase IsNot Nothing Then
          CourtGlobal.Globals.CloseGlobalCase(lcase, False)
        End If
      End Try
      CaseDocket.AssignReferenceNumber = True
      btnAssignReferenceNumber.Visible = False
      btnUnassignReferenceNumber.Visible = True
    End If
  End Sub

  Private Sub UnAssignReferenceNumber()
    If CaseDocket IsNot Nothing Then
      ' Only the flag is cleared; ReferenceNumber keeps its value.
      CaseDocket.AssignReferenceNumber = False
      btnAssignReferenceNumber.Visible = True
      btnUnassignReferenceNumber.Visible = False
    End If
  End Sub

  Private Sub SetAutoPrintLabels()
    ' Toggles automatic docket label printing and shows a check image while it is on.
    _autoPrintDocketLabels = Not _autoPrintDocketLabels
    If _autoPrintDocketLabels Then
      btnAutoLabels.Image = My.Resources.Resources.Check_16
    Else
      btnAutoLabels.Image = Nothing
    End If
  End Sub


End Class
