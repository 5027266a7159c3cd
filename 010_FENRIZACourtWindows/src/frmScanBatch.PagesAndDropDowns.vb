' Handles the scan-batch form's page work and its menus: scanned images become new pages in a case
' docket's first document collection, rows are added to the batch grid, pages and documents are
' rescanned, and the scan and action menus are set up. It also copies case and docket code values
' from a row onto the selected rows below it. InsertPage and AppendPage share the
' StartInsertingAtRow and StartInsertingAtSequence counters. Each call moves both counters
' forward, so the next scanned page lands after the one just placed. Grid rows keep the page
' document in UserData, the owning docket in column 12, and True in column 2. ReScanPage and
' ReScanDocument set MyScanMode before StartScanning is called.
Imports FENRIZA.DradaNo
Imports FENRIZA.Court.Business
Imports System.Configuration
Imports Drarivan.ImagXpressSdk
Imports FENRIZA.SharedRemoting
Imports FENRIZA.eRecord
Imports FENRIZALib
Imports ATI = Drarivan.TwainBridgeSdk


Partial Public Class frmScanBatch
  Inherits FENRIZA.DradaNo.FENRIZAForm

  ''' <summary>
  ''' Puts the image in front of the existing pages at StartInsertingAtSequence, then moves both
  ''' counters forward. For example, with the counter at 3, pages 3 and up become 4 and up, the new
  ''' page takes 3, and the counter becomes 4. With no CaseDocket the function returns Nothing. Any
  ''' exception is shown in a message box, and whatever doc was assigned is still returned.
  ''' </summary>
  Private Function InsertPage(ByVal img As Image) As cDocument
    Dim doc As cDocument

    If CaseDocket Is Nothing Then Exit Function

    Try

      ' Existing pages are renumbered and saved before the new page is created, so its sequence
      ' slot is free. The first argument, 1, matches the DocumentSequence given to the new page.
      CaseDocket.Documents(0).IncrementPageSequencesStartingAt(1, StartInsertingAtSequence)
      CaseDocket.Documents(0).Save()

      doc = CaseDocket.Documents(0).CreateNew
      doc.DocumentExtension = "tif"
      doc.DocumentSequence = 1
      doc.SourceTableName = "tblCaseDocket"
      doc.SourceTableID = CaseDocket.ID
      doc.PageSequence = StartInsertingAtSequence

      doc.Save()
      Dim newRow As C1.Win.C1FlexGrid.Row

      ' When imprinting is on, the CCITT4 TIFF stream is kept on the document and the document is
      ' queued instead of being written now. Otherwise the image is saved straight away.
      If ScanBatch.ImprintImage Then
        ImprintDocuments.Enqueue(doc)
        doc.ImageToImprint = TiffUtilities.SaveBitmapAsStreamwithCCITT4Compression_AsyncSafe(img)
      Else
        doc.SaveImage(TiffUtilities.SaveBitmapAsStreamwithCCITT4Compression_AsyncSafe(img), False, 0, False, "", True, True)
      End If

      ' The docket and the batch are saved before the grid changes, so the stored
      ' ExpectedImageCount matches the number of pages requested for this scan run.
      CaseDocket.KeyedStatus = ""
      CaseDocket.ExpectedImageCount = _pagesToBeScanned
      CaseDocket.Save()
      ScanBatch.Save()

      ' In document view every page row is shown. In other views only the row for page sequence 1
      ' is visible, so each docket takes up one grid row.
      newRow = Grid.Rows.Insert(StartInsertingAtRow)
      newRow.UserData = doc
      newRow.Item(12) = CaseDocket
      newRow.Item(2) = True
      RefreshInsertRow(newRow)
      If CurrentQueueType.ViewStyle = cScanBatchQueueType.eViewStyle.Document Then
        newRow.Visible = True
      Else
        newRow.Visible = (doc.PageSequence = 1)
      End If
      ' The row above and the new row are invalidated, and Update paints them at once, so the grid
      ' keeps up while scanning goes on.
      Grid.Invalidate(StartInsertingAtRow - 1, 0, StartInsertingAtRow, Grid.Cols.Count - 1)
      Grid.Update()

      doc.BatchScanInsertAtRow = StartInsertingAtRow

      StartInsertingAtRow += 1
      StartInsertingAtSequence += 1

    Catch ex As Exception
      MessageBox.Show(ex.ToString)

    End Try

    Return doc

  End Function

#Region "ScanBatch Calls - AppendPage and FinishScanDocBatchPage"

  ''' <summary>
  ''' Adds a page to the end of a grid.
  ''' </summary>
  Private Function AppendPage(img As Image) As cDocument
    ' The target docket comes from column 12 of the selected row when one exists, and falls back
    ' to the form's CaseDocket. The row index used after this point is the saved
    ' StartInsertingAtRow, not the selection.
    Dim rowIndex As Integer = Grid.Row ' can be the same or none added

    Dim currentCaseDocket As cCaseDocket = Nothing
    Dim doc As cDocument = Nothing
    Dim ms As IO.MemoryStream = Nothing

    If Grid.Row >= 0 AndAlso Grid.Row <= Grid.Rows.Count - 1 Then
      currentCaseDocket = TryCast(Grid.Rows(rowIndex).Item(12), cCaseDocket)
    End If

    If currentCaseDocket Is Nothing Then
      currentCaseDocket = CaseDocket
    End If

    rowIndex = StartInsertingAtRow  ' preservation
    Try
      doc = currentCaseDocket.Documents(0).CreateNew()
      With doc

        .DocumentExtension = "tif"
        .DocumentSequence = 1
        .SourceTableName = "tblCaseDocket"
        .SourceTableID = currentCaseDocket.ID
        ' The page number comes from Count(1) of the docket's first document collection rather
        ' than from StartInsertingAtSequence. Because of this, existing pages keep their
        ' sequences, unlike in InsertPage.
        .PageSequence = currentCaseDocket.Documents(0).Count(1)
        .BatchScanInsertAtRow = StartInsertingAtRow
        .BatchMode = eCourtDocumentBatchMode.Insert

        ' The second Save stores whatever SetImagePath changes on the document after the first
        ' Save.
        .Save()
        .SetImagePath()
        .Save()
        If ScanBatch.ImprintImage Then
          ImprintDocuments.Enqueue(doc)
          .ImageToImprint = TiffUtilities.SaveBitmapAsStreamwithCCITT4Compression_AsyncSafe(img)
        Else
          .SaveImage(TiffUtilities.SaveBitmapAsStreamwithCCITT4Compression_AsyncSafe(img), False, 0, False, "", True, True)
        End If

        currentCaseDocket.KeyedStatus = ""
        currentCaseDocket.ExpectedImageCount = _pagesToBeScanned
        currentCaseDocket.Save()
        ScanBatch.Save()

      End With

      ' Both counters move forward even though the page number came from the count. This keeps the
      ' next InsertPage or AppendPage in step with the grid rows.
      StartInsertingAtSequence += 1
      StartInsertingAtRow += 1

      Dim newRow As C1.Win.C1FlexGrid.Row = Nothing
      ' If the saved index falls inside the grid, the row is inserted there and later rows shift
      ' down. If it is past the end, a row is added. For example, with 10 rows (0 to 9), an index
      ' of 10 leads to Add.
      If rowIndex <= Grid.Rows.Count - 1 Then
        ' need to insert the row right where we are and shift down the current and other rows
        newRow = Grid.Rows.Insert(rowIndex)
      Else
        newRow = Grid.Rows.Add
      End If
      newRow.UserData = doc
      newRow.Item(12) = currentCaseDocket
      newRow.Item(2) = True

      RefreshRowImage(newRow.Index, False, "", "", "", True)
      ' Setting Row to -1 first makes the next assignment a real selection change, even when the
      ' new row's index was already selected. The new row then gets the red flag image in column
      ' 1.
      If CurrentQueueType.ViewStyle = cScanBatchQueueType.eViewStyle.Document Then
        newRow.Visible = True
        Grid.Row = -1
        Grid.Row = newRow.Index
        Grid.SetCellImage(newRow.Index, 1, My.Resources.Status_Flag_Red)
      Else
        ' In collapsed views the page row stays hidden, and the page is shown through the viewer
        ' instead.
        newRow.Visible = False
        Viewer.CurrentDocument = doc
        'Display the edit label after the scanned page.
        If CurrentQueueType.RequireViewEveryImage Then
          Grid.SetCellImage(rowIndex, 1, My.Resources.Menu_Edit_16)
        End If
      End If
      Grid.Row = newRow.Index

    Catch ex As Exception
      MessageBox.Show(ex.ToString)

    Finally
      If ms IsNot Nothing Then ms.Dispose()

    End Try

    Return doc

  End Function

  ''' <summary>
  ''' Works only when a non-fixed row is selected. ImageStamped is cleared so the replacement image
  ''' is not treated as already stamped. Exactly one page is expected. The selection is restored
  ''' afterwards whichever branch runs.
  ''' </summary>
  Private Sub ReScanPage()

    Dim selectedRow As Integer = Grid.Row
    If selectedRow >= Grid.Rows.Fixed Then

      CurrentDocument = GetCurrentDocument()
      If CurrentDocument IsNot Nothing Then
        CurrentDocument.ImageStamped = False
      End If
      MyScanMode = ScanMode.ReScanPage
      _pagesToBeScanned = 1
      StartScanning(False, False, False, True)
    Else
      MessageBox.Show("Please select document to edit", "Select document", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End If
    Grid.Row = selectedRow 'back where we started...

  End Sub

  ''' <summary>
  ''' Gets the current document. When in list view, return a collapsed document. Otherwise return the designated page. The viewer should cache the page cell values.
  ''' </summary>
  Private Function GetCurrentDocument() As cDocument
    Dim result As cDocument
    If CurrentQueueType IsNot Nothing Then
      If CurrentQueueType.ViewStyle = cScanBatchQueueType.eViewStyle.Document Then
        result = CType(Grid.Rows(fg.Row).UserData, Business.cDocument)
      Else
        Dim currentCaseDocket As cCaseDocket = TryCast(fg.Rows(fg.Row).Item(12), cCaseDocket)
        If currentCaseDocket IsNot Nothing Then
          result = currentCaseDocket.Documents(0).GetByDocumentSequencePageSequence(1, _viewer.PageNumber)
        Else
          result = _viewer.Documents.GetByDocumentSequencePageSequence(1, _viewer.PageNumber)
        End If
      End If
    Else
      result = _viewer.Documents.GetByDocumentSequencePageSequence(1, _viewer.PageNumber)
    End If

    Return result

  End Function
  ''' <summary>
  ''' Asks for confirmation and needs a selected row above index 0. This replaces the form-wide
  ''' CaseDocket with that row's docket, which InsertPage later uses. All pages are deleted before
  ''' scanning begins. The grid is then reloaded, and the old row is selected again only if it still
  ''' exists.
  ''' </summary>
  Private Sub ReScanDocument()

    If MessageBox.Show("Replace Entire Document?", "Confirm Replace Document", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
      If Grid.Row > 0 Then
        CaseDocket = TryCast(Grid.Rows(Grid.Row).Item(12), cCaseDocket)
        If CaseDocket IsNot Nothing Then
          Dim row As Integer = fg.Row

          CaseDocket.Documents(0).DeleteAll()

          Dim docketNumber As Integer = CaseDocket.ID
          MyScanMode = ScanMode.ReScanDocument
          Viewer.ClearViewer()
          StartScanning(False, False, True, False)
          LoadGrid(False)

          If fg.Rows.Count > row Then
            fg.Row = row
          End If

        End If
      Else
        MessageBox.Show("Please select document to edit", "Select document", MessageBoxButtons.OK, MessageBoxIcon.Information)
      End If
    End If

  End Sub
#End Region
  ''' <summary>
  ''' With no current document or no data rows, the five page-level buttons are set with False and
  ''' btnaddtobatch with True. Otherwise all six are set with True.
  ''' </summary>
  Private Sub SetOptionsInScanDropdown()
    Dim hideButtons As New List(Of String)
    If CurrentDocument Is Nothing OrElse fg.Rows.Count = fg.Rows.Fixed Then
      hideButtons.Add("btnrescanpage")
      hideButtons.Add("btnrescandocument")
      hideButtons.Add("btndeletepage")
      hideButtons.Add("btninsertpage")
      hideButtons.Add("btnappendpage")
      SetToolsVisibility(hideButtons.ToArray, False)

      hideButtons.Clear()
      hideButtons.Add("btnaddtobatch")
      SetToolsVisibility(hideButtons.ToArray, True)
    Else
      hideButtons.Add("btnrescanpage")
      hideButtons.Add("btnrescandocument")
      hideButtons.Add("btndeletepage")
      hideButtons.Add("btninsertpage")
      hideButtons.Add("btnappendpage")
      hideButtons.Add("btnaddtobatch")
      SetToolsVisibility(hideButtons.ToArray, True)
    End If
  End Sub
  ''' <summary>
  ''' The names collected here go to SetToolsVisibleInActionPopUpMenu. Despite the list's name, a
  ''' name is added when its action applies, for example btnfinalize when the batch is ready to
  ''' finalize. Later blocks remove names added earlier, so the order of the blocks decides the
  ''' result. With no ScanBatch the queue menu and auto labels are switched off and the method
  ''' returns early.
  ''' </summary>
  Private Sub SetOptionsInActionDropDown()
    Dim hideButtons As New List(Of String)
    SetToolVisibility("mnuqueueaction", True)
    If ScanBatch Is Nothing Then
      SetToolVisibility("mnuqueueaction", False)
      btnAutoLabels.Visible = False
      SetAssignButtons()
      Exit Sub
    Else
      If ScanBatch.ScanBatchType.DocketsOnly Then
        hideButtons.Add("btnautolabels")
      End If
      Dim readyToFinalize As Boolean
      Dim isDoneWithQueue As Boolean
      readyToFinalize = ScanBatch.IsReadyToFinalize(CurrentQueueType)
      isDoneWithQueue = ScanBatch.IsDoneWithQueue(CurrentQueueType)

      ' Only dockets whose case is in the batch's global cases, and whose court type assigns
      ' reference numbers, get a reference button. Exactly one is listed: unassign when the docket
      ' already assigns, assign otherwise.
      If CaseDocket IsNot Nothing AndAlso CaseDocket.CaseID > 0 _
      AndAlso ScanBatch.GlobalCasesContains(CaseDocket.CaseID) IsNot Nothing _
      AndAlso CourtGlobal.Globals.CourtTypes(cCase.CourtTypeIDByCaseID(CaseDocket.CaseID)).AssignReferenceNumbers Then

        If CaseDocket.AssignReferenceNumber Then
          hideButtons.Add("btnunassignreferencenumber")
        Else
          hideButtons.Add("btnassignreferencenumber")
        End If
      End If


      ' btncheckinbatch is added whenever the batch is ready to finalize. btnfinalize is added
      ' only if the queue type allows FinalizeBatch.
      If readyToFinalize Then
        If CurrentQueueType.CanAllow("FinalizeBatch") Then
          hideButtons.Add("btnfinalize")
        End If
        hideButtons.Add("btncheckinbatch")
      End If

      ' The Contains checks stop btncheckinbatch from being added twice, since the finalize block
      ' may already have added it. Move-next is offered only when a next queue exists and the user
      ' has its right. Otherwise only Complete is offered, labelled with the current queue's key.
      If isDoneWithQueue Then
        'see if there is another queue properly 
        'assigned in the list
        Dim nextScanBatchQueueType As cScanBatchQueueType
        nextScanBatchQueueType = CourtGlobal.Globals.ScanBatchTypes(ScanBatch.ScanBatchTypeID).ScanBatchQueueTypes.GetNextQueueTypeInSequence(CurrentQueueType)

        If nextScanBatchQueueType IsNot Nothing Then
          If CourtGlobal.Database.CurrentUser.Rights.CanAccess(nextScanBatchQueueType.RightName) Then
            If hideButtons.Contains("btncheckinbatch") = False Then hideButtons.Add("btncheckinbatch")
            hideButtons.Add("btncompletequeue")
            btnCompleteQueue.Text = String.Format("Complete {0} Queue", CurrentQueueType.ScanBatchQueueTypeKey)
            hideButtons.Add("btnmovenextqueue")
            btnMoveNextQueue.Text = String.Format("Move To {0} Queue", nextScanBatchQueueType.ScanBatchQueueTypeKey)
          Else
            'if user cannot access the next queue then just show complete button
            If hideButtons.Contains("btncheckinbatch") = False Then hideButtons.Add("btncheckinbatch")

            hideButtons.Add("btncompletequeue")
            btnCompleteQueue.Text = String.Format("Complete {0} Queue", CurrentQueueType.ScanBatchQueueTypeKey)
          End If
        Else
          'assume that this is the last queue if there is no next queue set up
          If hideButtons.Contains("btncheckinbatch") = False Then hideButtons.Add("btncheckinbatch")
          hideButtons.Add("btncompletequeue")
          btnCompleteQueue.Text = String.Format("Complete {0} Queue", CurrentQueueType.ScanBatchQueueTypeKey)
        End If
      Else
        If hideButtons.Contains("btncheckinbatch") = False Then hideButtons.Add("btncheckinbatch")

      End If

      'for multi user views hide the finalize batch button so that a user does not 
      'finalize when they are not done working. we had a problem with users assuming as
      'soon as they missed a page (for example in an assignment queue) that they could go
      'to the finalize queue
      If CurrentQueueType.AllowMultiUser Then
        hideButtons.Remove("btnfinalize")
        hideButtons.Remove("btncheckinbatch")
        hideButtons.Add("btnrefresh")
      End If

      ' The stamp-all action is listed only when the current queue is the batch's stamp-only
      ' queue.
      If CurrentQueueType IsNot Nothing AndAlso CurrentQueueType.ID = ScanBatch.StampOnlyQueueTypeID() Then
        hideButtons.Add("btnstampallimages")
      Else
        If hideButtons.Contains("btnstampallimages") Then
          hideButtons.Remove("btnstampallimages")
        End If
      End If
    End If

    ' The copy buttons depend on the row above the selection, so the selected row must be greater
    ' than Fixed. For example, with Fixed = 1, selecting row 1 has no data row above it and the
    ' copy names are removed. Selecting row 2 reads row 1.
    If fg.IsDisposed = False AndAlso fg.Disposing = False Then

      If fg.Row > fg.Rows.Fixed AndAlso fg.Row < fg.Rows.Count Then
        Dim vPreviousRow As C1.Win.C1FlexGrid.Row = fg.Rows(fg.Row - 1)
        If vPreviousRow IsNot Nothing Then
          Dim vCurrentCaseDocket As cCaseDocket = TryCast(vPreviousRow.Item(12), cCaseDocket)

          ' The grid's docket is swapped for the batch's own instance with the same CaseDocketID,
          ' so the checks below read the batch's copy.
          If vCurrentCaseDocket IsNot Nothing _
          AndAlso ScanBatch.CaseDockets IsNot Nothing _
          AndAlso ScanBatch.CaseDockets.Contains(vCurrentCaseDocket.CaseDocketID) Then
            vCurrentCaseDocket = (From d In ScanBatch.CaseDockets Where d.CaseDocketID = vCurrentCaseDocket.CaseDocketID).FirstOrDefault
          End If
          If vCurrentCaseDocket IsNot Nothing Then
            Dim bshowCodeCopyButton As Boolean = False, bshowCaseCopyButton As Boolean = False
            ' Copy docket code needs a DocketCodeID above 0, and copy case needs a CaseID above 0.
            ' Copy both is added only when both are true. The case check also loads the case into
            ' GlobalCases if it is not there yet.
            If vCurrentCaseDocket.DocketCodeID > 0 Then
              If hideButtons.Contains("btncopypreviousdocketcode") = False Then
                hideButtons.Add("btncopypreviousdocketcode")
              End If
              bshowCodeCopyButton = True
            Else
              If hideButtons.Contains("btncopypreviousdocketcode") Then
                hideButtons.Remove("btncopypreviousdocketcode")
              End If
            End If
            If vCurrentCaseDocket.CaseID > 0 Then
              If ScanBatch.GlobalCasesContains(vCurrentCaseDocket.CaseID) Is Nothing Then
                Dim cs As cCase = CourtGlobal.Globals.OpenGlobalCase(vCurrentCaseDocket.CaseID)
                If cs IsNot Nothing Then
                  ScanBatch.GlobalCases.Add(cs)
                End If
              End If
              If hideButtons.Contains("btncopypreviouscase") = False Then
                hideButtons.Add("btncopypreviouscase")
              End If
              bshowCaseCopyButton = True
            Else
              If hideButtons.Contains("btncopypreviouscase") Then
                hideButtons.Remove("btncopypreviouscase")
              End If
            End If
            If bshowCodeCopyButton Then
              If bshowCaseCopyButton Then
                If hideButtons.Contains("btncopyboth") = False Then
                  hideButtons.Add("btncopyboth")
                End If
              End If
            End If
          Else
            'no current docket not only that there probably is no previous one either
            If hideButtons.Contains("btncopypreviousdocketcode") Then
              hideButtons.Remove("btncopypreviousdocketcode")
            End If
            If hideButtons.Contains("btncopypreviouscase") Then
              hideButtons.Remove("btncopypreviouscase")
            End If
            If hideButtons.Contains("btncopyboth") Then
              hideButtons.Remove("btncopyboth")
            End If
          End If
        Else
          If hideButtons.Contains("btncopypreviousdocketcode") Then
            hideButtons.Remove("btncopypreviousdocketcode")
          End If
          If hideButtons.Contains("btncopypreviouscase") Then
            hideButtons.Remove("btncopypreviouscase")
          End If
          If hideButtons.Contains("btncopyboth") Then
            hideButtons.Remove("btncopyboth")
          End If
        End If
      Else
        If hideButtons.Contains("btncopypreviousdocketcode") Then
          hideButtons.Remove("btncopypreviousdocketcode")
        End If
        If hideButtons.Contains("btncopypreviouscase") Then
          hideButtons.Remove("copypreviouscase")
        End If
        If hideButtons.Contains("btncopyboth") Then
          hideButtons.Remove("btncopyboth")
        End If
      End If
    Else
      If hideButtons.Contains("btncopypreviousdocketcode") Then
        hideButtons.Remove("btncopypreviousdocketcode")
      End If
      If hideButtons.Contains("btncopypreviouscase") Then
        hideButtons.Remove("btncopypreviouscase")
      End If
      If hideButtons.Contains("btncopyboth") Then
        hideButtons.Remove("btncopyboth")
      End If
    End If
    SetToolsVisibleInActionPopUpMenu(hideButtons.ToArray)

  End Sub

  ''' <summary>
  ''' The source docket is fixed once, from the row above the first selected row, and every selected
  ''' row after it receives its values. For example, if rows 3 to 5 are selected, all three get row
  ''' 2's values. If the first data row is selected, the row above is fixed and holds no docket, so
  ''' the loop exits without copying.
  ''' </summary>
  Private Sub CopyPrevious(ByVal bdocketCode As Boolean, ByVal bcase As Boolean)


    Dim CurCaseDocket As cCaseDocket = Nothing
    Dim vCurrentCaseDocket As cCaseDocket = Nothing
    Dim vCurrentRow As C1.Win.C1FlexGrid.Row = Nothing
    Dim vPreviousRow As C1.Win.C1FlexGrid.Row = Nothing

    If fg.IsDisposed = False AndAlso fg.Disposing = False AndAlso fg.Rows.Count > fg.Rows.Fixed Then
      ' FinishEditing commits any open cell edit before docket values are read and changed.
      fg.FinishEditing()
      fg.FinishEditing()
      Dim rowIndex As Integer = fg.Rows.Fixed
      For x As Integer = rowIndex To fg.Rows.Count - 1
        vCurrentRow = fg.Rows(x)
        If x >= 1 Then vPreviousRow = fg.Rows(x - 1)

        If vPreviousRow IsNot Nothing AndAlso vCurrentRow IsNot Nothing _
        AndAlso vCurrentRow.Selected Then


          If CurCaseDocket Is Nothing Then CurCaseDocket = TryCast(vPreviousRow.Item(12), cCaseDocket)
          If CurCaseDocket Is Nothing Then Exit For 'something went wrong, if the first selected does not have a docket then get out

          vCurrentCaseDocket = TryCast(vCurrentRow.Item(12), cCaseDocket)

          If CurCaseDocket IsNot Nothing AndAlso vCurrentCaseDocket IsNot Nothing Then
            'if its ok to copy casenumber and copy it over
            If bcase AndAlso CurCaseDocket.CaseID > 0 Then
              vCurrentCaseDocket.CaseID = CurCaseDocket.CaseID

              ' CCISSequenceNumber is reset only when the assignment actually changed CaseID, so
              ' copying the same case keeps the existing number.
              If vCurrentCaseDocket.HasFieldChanged("CaseID") Then
                vCurrentCaseDocket.CCISSequenceNumber = 0
              End If


              'copy the CaseID which will have changed the DocketBatch.CaseDockets collection, therefore need to update it.
              Dim curDocketCode As Integer
              curDocketCode = vCurrentCaseDocket.DocketCodeID
              ' The batch's collection holds a separate instance keyed by CaseDocketID, so each
              ' change is made there as well.
              If ScanBatch.CaseDockets.Contains(vCurrentCaseDocket.CaseDocketID) Then

                ScanBatch.CaseDockets(vCurrentCaseDocket.CaseDocketID).CaseID = CurCaseDocket.CaseID

                If ScanBatch.CaseDockets(vCurrentCaseDocket.CaseDocketID).HasFieldChanged("CaseID") Then
                  ScanBatch.CaseDockets(vCurrentCaseDocket.CaseDocketID).CCISSequenceNumber = 0
                End If

                ' A newly opened case is cached in _globalCases. If the case is already cached,
                ' the newly opened one is closed and the cached one is used. Both docket instances
                ' then take that case's CaseDockets as their ParentCollection.
                Dim oCase As cCase = CourtGlobal.Globals.OpenGlobalCase(vCurrentCaseDocket.CaseID)
                If oCase IsNot Nothing AndAlso (From d In _globalCases Where d.ID = vCurrentCaseDocket.CaseID).FirstOrDefault Is Nothing Then
                  _globalCases.Add(oCase)
                Else
                  'update the global cases reference 
                  If oCase IsNot Nothing Then CourtGlobal.Globals.CloseGlobalCase(oCase, False)
                  oCase = (From o In _globalCases Where o.ID = vCurrentCaseDocket.CaseID).FirstOrDefault
                End If
                If oCase IsNot Nothing Then
                  vCurrentCaseDocket.ParentCollection = oCase.CaseDockets
                  ScanBatch.CaseDockets(vCurrentCaseDocket.CaseDocketID).ParentCollection = oCase.CaseDockets
                End If

              End If

              ' Setting DocketCodeID to 0 and then back to its old value changes the property
              ' twice. This runs any DocketCodeID change handling again for the new case without
              ' copying a code.
              If bdocketCode = False Then
                'right now the docket code Copy is turned off so we have to recheck the 
                'info-click to equalize rows
                If curDocketCode > 0 Then
                  vCurrentCaseDocket.DocketCodeID = 0
                  vCurrentCaseDocket.DocketCodeID = curDocketCode

                End If

              End If
            End If
            If bdocketCode Then
              If CurCaseDocket.DocketCodeID > 0 Then
                vCurrentCaseDocket.DocketCodeID = CurCaseDocket.DocketCodeID
                ' DocketText is looked up in the global docket code table by the code just copied,
                ' and both instances get the same text.
                vCurrentCaseDocket.DocketText = CourtGlobal.Globals.DocketCodes(vCurrentCaseDocket.DocketCodeID).DocketText
                If ScanBatch.CaseDockets.Contains(vCurrentCaseDocket.CaseDocketID) Then
                  ScanBatch.CaseDockets(vCurrentCaseDocket.CaseDocketID).DocketCodeID = CurCaseDocket.DocketCodeID
                  ScanBatch.CaseDockets(vCurrentCaseDocket.CaseDocketID).DocketText = vCurrentCaseDocket.DocketText
                End If
              End If
            End If
            ' Only dockets with a docket code and no reference number yet are handled. The docket
            ' is removed from and added back to its parent case's CaseDockets, then saved both
            ' before and after AssignReferenceNumber is toggled.
            If vCurrentCaseDocket.ReferenceNumber <= 0 AndAlso vCurrentCaseDocket.DocketCodeID > 0 Then
              If vCurrentCaseDocket.ParentCaseDockets IsNot Nothing Then
                If vCurrentCaseDocket.ParentCaseDockets.ParentCase IsNot Nothing Then
                  'need to check setting if the batch assigns reference numbers or asks them too
                  If CurrentQueueType.AssignReferenceNumbers OrElse vCurrentCaseDocket.CanAssignReferenceNumber Then
                    'the parent case reference is already in the parent case list
                    If vCurrentCaseDocket.ParentCaseDockets.ParentCase.CaseDockets.Contains(vCurrentCaseDocket.CaseDocketID) Then
                      'remove it and re add it so that the message can reset if required
                      vCurrentCaseDocket.ParentCaseDockets.ParentCase.CaseDockets.Remove(vCurrentCaseDocket.CaseDocketID)
                    End If
                    vCurrentCaseDocket.ParentCaseDockets.ParentCase.CaseDockets.Add(vCurrentCaseDocket)
                    vCurrentCaseDocket.ParentCollection = vCurrentCaseDocket.ParentCaseDockets.ParentCase.CaseDockets
                    'must save the entire docket becuase the caseDocket batch is different from the ParentCase Batch
                    vCurrentCaseDocket.Save()
                    'the suppress dirty gswitches off the on dirty for the reference number 
                    'and therefore cuases the recalculate reference number to be called when we switch it
                    'back to true
                    vCurrentCaseDocket.SuppressDirty = True
                    vCurrentCaseDocket.AssignReferenceNumber = False
                    vCurrentCaseDocket.SuppressDirty = False
                    vCurrentCaseDocket.AssignReferenceNumber = True

                    vCurrentCaseDocket.Save()
                  End If
                End If
              End If
            End If
            ' Each changed row is redrawn as it is updated. The batch's CaseDockets are saved
            ' once, after the loop ends.
            RefreshInsertRow(vCurrentRow)
          End If
        End If
      Next

      ScanBatch.CaseDockets.Save()
    End If

  End Sub


End Class
