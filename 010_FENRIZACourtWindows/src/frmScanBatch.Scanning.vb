#Region " Imports "
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CivilTraffic
Imports System.Drawing.Imaging
Imports System.Threading.Thread
#End Region

Partial Public Class frmScanBatch
 Inherits FENRIZA.DradaNo.FENRIZAForm

#Region " ScanMode "

#End Region

#Region " Controls "

#End Region

#Region " Private Variables "

 'Our totalcount and current count for stamping a whole case docket.

#End Region

#Region " Scanning "

#Region " Long Scanning "

 Private Sub Scan_LastPageScanned(ByVal sender As Object, ByVal e As System.EventArgs) Handles Scan1.LastPageScanned
   'When scanning continuous mode, we do not stamp them until we are
   'done, in this case, we are.
   If MyScanMode = ScanMode.Scan Then
     ' Without continuous stamping, nothing was stamped during the scan, so the queue is emptied
     ' and every docket in the batch is stamped now.
     If Not Globals.Settings.AllowContinuousScanStamping AndAlso Me.ScanBatch.ImprintImage Then
       'Let's clean this amount out and re-start.
       ImprintDocuments.Clear()
       StampAllImages()
     End If
   End If
   ' This waits for stamps started while pages arrived, before the grid is reloaded.
   FinishAsyncImprint()
   If Me.ScanBatch.ScanBatchType.DocketsOnly = False AndAlso _allowContinuousScanStamping AndAlso MyScanMode = ScanMode.Scan Then
     LoadGrid(False)
   End If


   ' This runs only when the batch does not imprint; otherwise stamping has already set the row.
   If Me.ScanBatch.ImprintImage = False Then
     If Me.fg.Rows.Count > Me.fg.Rows.Fixed Then
       Me.fg.Row = 1
     Else : Me.fg.Row = 0
     End If
     Me.RefreshRowImage(Me.fg.Row, False, "", "", "", True)
   End If

 End Sub

#End Region


#Region " Scanning "

 'When we hit our default document page count for this batch, as set by the administrator, we create a new 
 'casedocket record for the next request.
 Private Sub PageScanned(ByVal img As Image)
   Dim doc As cDocument = Nothing
   'Our consumer only has this default amount of documents, 
   'So we create a new caseDocket for the next amount of pages to be scanned.
   If Not Me.ScanBatch Is Nothing AndAlso Me.ScanBatch.DefaultDocumentCount > 0 AndAlso _pagesScanned > 0 AndAlso _pagesScanned Mod Me.ScanBatch.DefaultDocumentCount = 0 Then
     CreateCaseDocketRecord()
     Me.CaseDocket.ExpectedImageCount = Me.ScanBatch.DefaultDocumentCount
   End If
   'We put the current scanned image in the viewer 
   If Me.PreviewScan Then
     ' Suspending layout and then calling Update repaints the preview right away, while pages are
     ' still arriving.
     Me.pnlViewer.SuspendLayout()

     Me.Viewer.SetThisImage(img)
     Me.pnlViewer.ResumeLayout()
     Me.pnlViewer.Update()


   End If
   'Now this is our count of pages scanned for this time.
   _pagesScanned += 1


   Select Case MyScanMode
     Case ScanMode.Scan
       If Me.CaseDocket Is Nothing Then
         CreateCaseDocketRecord()
       End If
       'If we are not allowing a continuous scan stamp, we need to stamp them when we are done scanning.
       doc = AddDocument(img, Not _allowContinuousScanStamping)
     Case ScanMode.ReScanPage
       ' Only the first scanned page replaces the current page. Later pages leave doc as Nothing,
       ' so they are neither stored nor stamped. ScanningComplete warns about this when the
       ' counts differ.
       If _pagesScanned = 1 Then
         doc = ReplacePage(img)
         doc.ImageStamped = False
       End If
       If CurrentQueueType.ViewStyle = eViewStyle.TabControl Then
         ' Clearing the row and then restoring it makes the grid raise its row change again, so
         ' the tab view redraws the replaced page.
         Dim i As Integer = Me.fg.Row
         Me.fg.Row = -1
         Me.fg.Row = i
       End If
     Case ScanMode.ReScanDocument
       doc = AddDocument(img, Not _allowContinuousScanStamping)
     Case ScanMode.InsertPage
       doc = InsertPage(img)
     Case ScanMode.AppendPage
       doc = AppendPage(img)
   End Select
   'We need this if we are stamping the image as we get it, If we allow continuous stamping,
   'we use this method of stamping the images as we get them every time, if we don't allow it,
   'we still want to do this once we get to the threshold, for the last few images.
   If doc IsNot Nothing AndAlso (Me._allowContinuousScanStamping OrElse (Not Me._allowContinuousScanStamping AndAlso Me.ScanBatch.ImprintImage AndAlso Me.MyScanMode <> ScanMode.Scan)) Then
     Dim totalcount As Integer = Me.ScanBatch.ExpectedPageCount
     If Me.ScanBatch.DefaultDocumentCount > 0 Then
       ' The docket count rounds up, so a partial last docket is counted: 10 pages at 4 per
       ' docket gives 3, and 14 pages gives 4.
       totalcount = (Me.ScanBatch.ExpectedPageCount + Me.ScanBatch.DefaultDocumentCount - 1) \ Me.ScanBatch.DefaultDocumentCount
     End If
     ' The file date is stamped with a 12-hour clock and an AM/PM designator.
     doc.StampImageAsync(totalcount.ToString, False, Me.ScanBatch.FileDate.ToString("MM/dd/yyyy hh:mm:ss tt"))
   End If


 End Sub

 Private Sub Scan_ScanningError(ByVal sender As System.Exception, ByVal e As System.EventArgs) Handles Scan1.ScanningError
 End Sub


 Private Sub SetCaseDocket(ByVal pcaseDocketID As Integer)
   ' A non-positive ID clears the current docket and adds nothing to the batch.
   If pcaseDocketID <= 0 Then
     Me.CaseDocket = Nothing
     Return
   End If

   Dim CaseID As Integer = cCaseDocket.CaseIDFromCaseDocketID(pcaseDocketID)

   'First check to see if we have already opened the case: if we have, use that one, if not open it.
   If CaseID > 0 Then
     Dim pcase As cCase = Nothing
     Try
       pcase = Globals.OpenGlobalCase(CaseID)
       ' If the opened case is already in _globalCases, the new reference is closed. The instance
       ' found there by CaseID is used instead.
       If Not _globalCases.Contains(pcase) Then
         _globalCases.Add(pcase)
       Else
         Globals.CloseGlobalCase(pcase, False)
         pcase = Nothing
         For Each globalCase As cCase In _globalCases
           If globalCase.CaseID = CaseID Then
             pcase = globalCase
             Exit For
           End If
         Next
       End If
     Catch ex As Exception
       'Exception, we couldn't open the case
     Finally
       ' This closes a case that was opened but not kept, including when an exception stopped it
       ' from being added.
       If pcase IsNot Nothing AndAlso Not _globalCases.Contains(pcase) Then
         Globals.CloseGlobalCase(pcase, False)
       End If
     End Try


     If pcase IsNot Nothing AndAlso pcase.CaseDockets.Contains(pcaseDocketID) Then

       Me.CaseDocket = pcase.CaseDockets(pcaseDocketID)
       If Me.ScanBatch.ScanBatchType.ScanImagesToDocketsOnlyBatch Then
         Me.CaseDocket.AdditionalScanBatchID = Me.ScanBatch.ScanBatchID
       End If
       CreateRowsForExistingImages(Me.CaseDocket)

     Else

       'The case docket is not in the case, so load it directly.
       Me.CaseDocket = Nothing
       Me.CaseDocket = New cCaseDocket(Database, Globals)
       Me.CaseDocket.Load(pcaseDocketID)
       ' A Load that finds nothing leaves CaseDocketID at 0 or less. The docket is then disposed
       ' and cleared, and AddCaseDocketToBackwardsScanning ignores it.
       If Me.CaseDocket.CaseDocketID <= 0 Then
         Me.CaseDocket.Dispose()
         Me.CaseDocket = Nothing
       End If
     End If
   Else
     Me.CaseDocket = Nothing
     Me.CaseDocket = New cCaseDocket(Database, Globals)
     Me.CaseDocket.Load(pcaseDocketID)
     If Me.CaseDocket.CaseDocketID <= 0 Then
       Me.CaseDocket.Dispose()
       Me.CaseDocket = Nothing
     End If
   End If

   'Add the case docket to the scan batch.
   AddCaseDocketToBackwardsScanning(Me.CaseDocket)
 End Sub

 Private Sub CreateRowsForExistingImages(ByVal caseDocket As cCaseDocket)
   Try

     Me.fg.SuspendLayout()
     ' Sorting first keeps each document's pages in consecutive rows, which the row arithmetic in
     ' CreateRowForExistingImage relies on.
     caseDocket.Documents(0).Sort("DocumentSequence ASC, PageSequence ASC")
     For Each doc As cDocument In caseDocket.Documents(0)
       If doc.DocumentSequence = 1 Then
         Me.CreateRowForExistingImage(doc, caseDocket)
       End If
     Next
   Catch ex As Exception
     ShowError(ex, "")
   Finally
     Me.fg.ResumeLayout()
     Me.fg.Update()
   End Try

 End Sub

 Private Sub CreateRowForExistingImage(ByVal doc As cDocument, ByVal docket As cCaseDocket)
   Dim row As C1.Win.C1FlexGrid.Row = Me.fg.Rows.Add()
   'Hide the row for now.
   row.Visible = False
   row.UserData = doc

   ' Column 12 holds the row's case docket; SetInsertStart reads it back to find where to insert
   ' or append.
   row.Item(12) = docket
   doc.BatchMode = cDocument.eBatchMode.Scanned
   SetDocumentStatusImage(doc, row.Index)
   If doc.PageSequence > 1 Then
     'If we are "Viewing everything on the same page, regardless of caseDocket or document...
     row.Visible = (CurrentQueueType.ViewStyle = eViewStyle.TabControl)
     If row.Visible Then

       ' Rows are added in sorted order, so a document's pages sit in consecutive rows. For
       ' example, page 3 at row 7 refreshes its first-page row 5.
       RefreshRow(row.Index - (doc.PageSequence - 1))
     Else
       RefreshRow(row.Index)
     End If
   Else
     row.Visible = True
     RefreshRow(Me.Grid.Rows.Count - 1)
   End If
 End Sub


 ''' <summary>
 ''' Adds the case docket the user opened to the scan batch, leaving it in its parent collection.
 ''' </summary>
 ''' <param name="pcaseDocket">A case docket object. If Nothing ignore.</param>
 Private Sub AddCaseDocketToBackwardsScanning(ByVal pcaseDocket As cCaseDocket)

   If Not pcaseDocket Is Nothing AndAlso pcaseDocket.CaseDocketID > 0 Then

     Me.ScanBatch.AddCaseDocketLeaveParentCollectionAsIs(pcaseDocket)
   End If

 End Sub


#Region " Determine Where To Insert Pages "

 'In case the user wants to insert a page into the middle of the scanbatch for a case docket
 'We must find out where to insert the pages. This is the page sequence the new pages start at.
 Private Property StartInsertingAtSequence() As Integer
   Get
     Return Me._StartInsertingAtSequence
   End Get
   Set(ByVal Value As Integer)
     Me._StartInsertingAtSequence = Value
   End Set
 End Property

 'Same logic, different datastructure: the grid row the new pages start at.
 Private Property StartInsertingAtRow() As Integer
   Get
     Return Me._StartInsertingAtRow
   End Get
   Set(ByVal Value As Integer)
     Me._StartInsertingAtRow = Value
   End Set
 End Property

 Private Sub SetInsertStart()

   Select Case MyScanMode
     ' Scan leaves the previous insert start values as they were.
     Case ScanMode.Scan
       'New pages being scanned in, we don't need to worry about page sequence yet.
     Case ScanMode.InsertPage
       'Insert at the current document if we have one.
       If CurrentDocument IsNot Nothing Then
         Me.StartInsertingAtSequence = CurrentDocument.PageSequence
         Me.StartInsertingAtRow = FindRowWithDocument(CurrentDocument)

       Else
         Dim CaseDocket As cCaseDocket = Nothing
         'Try going back to the grid if we have already inserted something.
         If CaseDocket Is Nothing AndAlso Me.fg.Row >= Me.fg.Rows.Fixed AndAlso Me.fg.Row < Me.fg.Rows.Count Then
           CaseDocket = TryCast(Me.fg.Rows(Me.fg.Row)(12), cCaseDocket)
         End If
         If Not CaseDocket Is Nothing Then
           'This finds the highest page sequence, we want to insert after this one.
           Dim doc As cDocument = CaseDocket.Documents(0).GetHighestPageSequence(1)
           If Not doc Is Nothing Then
             Me.StartInsertingAtSequence = doc.PageSequence + 1
             Me.StartInsertingAtRow = FindRowWithDocument(doc) + 1
           Else
             Me.StartInsertingAtSequence = CaseDocket.Documents(0).Count(1)
             Me.StartInsertingAtRow = Me.fg.Rows.Count
           End If
         Else
           ' Without a document or docket, insertion falls back to the end of the grid.
           Me.StartInsertingAtSequence = 10000
           Me.StartInsertingAtRow = Me.fg.Rows.Count
         End If
       End If
     Case ScanMode.AppendPage
       Dim CaseDocket As cCaseDocket = Nothing

       If CurrentDocument IsNot Nothing AndAlso CurrentDocument.ImageParent IsNot Nothing Then
         'Try opening it via what is open and selected in our scanbatch view.
         CaseDocket = TryCast(CurrentDocument.ImageParent, cCaseDocket)
       End If
       If CaseDocket Is Nothing AndAlso _
       Me.fg.Row >= Me.fg.Rows.Fixed AndAlso _
       Me.fg.Row < Me.fg.Rows.Count Then
         'Try going back to the grid if we have already inserted something.

           CaseDocket = TryCast(Me.fg.Rows(Me.fg.Row)(12), cCaseDocket)
       End If
       ' Appending uses only the row; the sequence stays -1 in this mode.
       Me.StartInsertingAtSequence = -1
       If Not CaseDocket Is Nothing Then

         Dim doc As cDocument = CaseDocket.Documents(0).GetHighestPageSequence(1)
         If Not doc Is Nothing Then
           Me.StartInsertingAtRow = FindRowWithDocument(doc) + 1
         Else
           Me.StartInsertingAtRow = Me.fg.Rows.Count
         End If
       Else

         Me.StartInsertingAtRow = Me.fg.Rows.Count
       End If

     Case ScanMode.ReScanPage
       If CurrentDocument Is Nothing Then
         CurrentDocument = Me.Viewer.CurrentDocument
       End If
       If CurrentDocument IsNot Nothing Then
         Me.StartInsertingAtSequence = CurrentDocument.PageSequence
       ElseIf Not Me.CaseDocket Is Nothing Then
         Me.StartInsertingAtSequence = Me.CaseDocket.Documents(0).Count + 1
       Else
         Me.StartInsertingAtSequence = 0
         Me.StartInsertingAtRow = 0
       End If
     Case ScanMode.ReScanDocument
       'If we are re scanning a document, it's a new document, so we start with page one.
       Me.StartInsertingAtSequence = 1
       If Not Me.CaseDocket Is Nothing Then
         Dim doc As cDocument = Me.CaseDocket.Documents(0).GetByDocumentSequencePageSequence(1, 1)
         If Not doc Is Nothing Then
           Me.StartInsertingAtRow = FindRowWithDocument(doc)
         Else
           'This should never happen, but, you know the old saying.
           Me.StartInsertingAtRow = -1

         End If
       Else
         Me.StartInsertingAtRow = -1
       End If

   End Select

 End Sub

 Private Function FindRowWithDocument(ByVal doc As cDocument) As Integer
   If Me.fg Is Nothing OrElse _
   Me.fg.IsDisposed OrElse _
   Me.fg.Disposing Then
     Return -1
   End If
   If doc Is Nothing Then
     ' A missing document means the end of the grid. A document that is not found, or a disposed
     ' grid, gives -1.
     Return Me.fg.Rows.Count
   End If


   Dim d As cDocument = Nothing
   For Each row As C1.Win.C1FlexGrid.Row In Me.fg.Rows
     d = TryCast(row.UserData, cDocument)
     ' Rows are matched by document ID, not by reference.
     If Not d Is Nothing AndAlso d.ID = doc.ID Then
       Return row.Index
     End If
   Next

   Return -1
 End Function

#End Region

#End Region

#Region " ScanBatch "

 Private Sub StartScanning(ByVal multipage As Boolean, Optional ByVal barcodes As Boolean = False, Optional ByVal CheckToImprint As Boolean = False, _
                           Optional ByVal replaceSinglePage As Boolean = False)
   Try
     _Scanning = True
     Me._pagesScanned = 0

     ' Continuous stamping needs both the batch imprint flag and the global setting.
     Me._allowContinuousScanStamping = Me.ScanBatch.ImprintImage And Globals.Settings.AllowContinuousScanStamping

     ' A stamp-only queue type turns off imprinting on the ScanBatch object itself, not just for
     ' this scan. The viewer's stamp buttons are still turned on below.
     If Me.ScanBatch.StampOnlyQueueTypeID > 0 Then
       Me.ScanBatch.ImprintImage = False
       Me._allowContinuousScanStamping = False
     End If

     If Me.ScanBatch.ImprintImage OrElse Me.ScanBatch.StampOnlyQueueTypeID > 0 Then
       Me.Viewer.AllowStampImage = True
       Me.Viewer.AllowRemoveStamp = True
     End If
     'We need to set the insert Start
     Dim StartingRowToInsertAfter As Integer = Me.fg.Row
     Dim StartRow As Integer = Me.fg.Row
     Dim StartingTotalRows As Integer = Me.fg.Rows.Count
     Dim StartingSequenceNumber As Integer = 1
     If Me.CurrentDocument IsNot Nothing Then
       StartingSequenceNumber = Me.CurrentDocument.PageSequence
       If TypeOf Me.CurrentDocument.ImageParent Is cCaseDocket Then
         Me.StartingCaseDocketPageCount = TryCast(Me.CurrentDocument.ImageParent, cCaseDocket).Documents(0).Count(1)
       End If
     End If


     Dim endingSequenceNumber As Integer = StartingSequenceNumber

     'We always need to set a start.
     SetInsertStart()

     ' A cancelled or non-numeric InputBox leaves _pagesToBeScanned at 0, and the check below
     ' ends the scan before the scanner is called.
     If _pagesToBeScanned = 0 Then
       Integer.TryParse(InputBox("Please input page count:", "Input Page Count"), _pagesToBeScanned)
     End If
     If _pagesToBeScanned <= 0 Then
       Exit Sub
     End If
     If _scanMode = ScanMode.Scan Then
       Me.Viewer.ImprintAsync = True
     End If

     If Me.PreviewScan Then
       Me.fg.Row = -1
     End If
     'With continuous scan stamping, we now stamp images as we get them. This is the call to the scanner object to
     'tell scanner to scan documents, it will call the PageScanned event as we receive documents.
     Me.Scan1.ScanDocument(multipage, barcodes, Me._scanDuplex)


     ScanningComplete(replaceSinglePage)

     _Scanning = False
     If Me.ScanBatch.ImprintImage AndAlso Me._pagesScanned > 0 Then
       If Me._allowContinuousScanStamping = False OrElse Me.MyScanMode <> ScanMode.Scan Then
         Select Case Me._scanMode
           Case ScanMode.AppendPage
             StartingSequenceNumber = 1
             endingSequenceNumber = Me.CaseDocket.Documents(0).Count
           Case ScanMode.InsertPage
             StartingSequenceNumber = 1
             endingSequenceNumber = Me.CaseDocket.Documents(0).Count
           Case ScanMode.ReScanDocument
             ' Rescanning from page 3 with 5 pages scanned stamps pages 3 through 7. ReScanPage
             ' has no case here, so it stamps from the starting page to itself.
             endingSequenceNumber = StartingSequenceNumber + _pagesScanned - 1
           Case ScanMode.Scan
             StartingSequenceNumber = 1
             endingSequenceNumber = Me.CaseDocket.Documents(0).Count
         End Select
         HandleToMainForm.StatusBarText = "Stamping Images"
         Me._StampingFileDate = True
         Application.UseWaitCursor = True
         ' This lets the status text and wait cursor paint before stamping blocks the UI thread.
         Application.DoEvents()
         Try
           Me.fg.SuspendLayout()
           Me.Viewer.Enabled = False
           Me.Viewer.Visible = False
           Me.StampImagesAfterScan(Me._scanMode, StartingSequenceNumber, endingSequenceNumber)
         Finally
           Me.fg.ResumeLayout()

           Me.Viewer.Enabled = True
           Me.Viewer.Visible = True
         End Try

         HandleToMainForm.StatusBarText = ""
         Application.UseWaitCursor = False
         Application.DoEvents()

         Me._StampingFileDate = False
         SetNewDocumentIcons()
         ' This leaves before the grid positioning below; the Finally block still resets the scan
         ' state.
         Exit Sub
       End If
     End If

     'Position the grid on the scanned rows.
     Select Case Me._scanMode
       Case ScanMode.AppendPage
         'Find our last row.
         StartRow = StartingTotalRows
       Case ScanMode.InsertPage
         Me.fg.Row = -1
         Me.fg.Row = StartRow
       Case ScanMode.ReScanPage
         Me.fg.Row = -1
         Me.fg.Row = StartRow
       Case ScanMode.Scan
         StartRow = 1
     End Select

     SetNewDocumentIcons()

   Catch ex As Exception
     ShowError(ex, "")
   Finally
     _Scanning = False
     Me.Viewer.ImprintAsync = False
     Me.PreviewScan = False

     ' This runs on every exit, including a cancelled page count, so the per-docket page split
     ' applies to one scan only.
     Me.ScanBatch.DefaultDocumentCount = 0
   End Try
 End Sub

 Private Sub ScanningComplete(ByVal replaceSinglePage As Boolean)
   If _pagesScanned <> _pagesToBeScanned Then
     ' For example, 5 pages entered and 4 scanned shows "Pages Scanned (4) does not equal Pages
     ' Input (5)."
     MessageBox.Show(String.Format("Pages Scanned ({0}) does not equal Pages Input ({1})." & If(replaceSinglePage = True, " The first page will be used as the replacement.", String.Empty), _pagesScanned, _pagesToBeScanned), "Page Count does not match", _
                     MessageBoxButtons.OK, MessageBoxIcon.Information)
   ElseIf _newbatch Then
     MessageBox.Show(String.Format("{0} pages scanned.", _pagesScanned), "Scan Count", MessageBoxButtons.OK, MessageBoxIcon.Information)
   End If

   ' Reset so the next StartScanning asks for a page count again.
   _pagesToBeScanned = 0
 End Sub

 ''' <summary>
 ''' After the images are stamped, selects the last row of the grid, or the first row if the last one is
 ''' not a valid row.
 ''' </summary>
 Private Sub StampImagesAfterScan(ByVal scanMode As ScanMode, ByVal startSequence As Integer, ByVal endSequence As Integer)
   Dim startingRowIndex As Integer = -1

   ' startingRowIndex is always -1 here, so the last grid row is chosen.
   If startingRowIndex = -1 Then startingRowIndex = Me.fg.Rows.Count - 1
   'Clear the selection first so the row change is raised again.
   Grid.Row = -1
   ' With only fixed rows, Count - 1 falls below Fixed and there is no data row, so the row stays
   ' -1.
   If startingRowIndex >= Me.fg.Rows.Fixed AndAlso startingRowIndex < Me.fg.Rows.Count Then

     Grid.Row = startingRowIndex
   Else
     If Grid.Rows.Count > Grid.Rows.Fixed Then
       Grid.Row = Grid.Rows.Fixed
     End If
   End If

 End Sub

 Private Sub HandleStampingEvent(ByVal ptext As String, ByVal increment As Integer, ByVal e As EventArgs)
   If Not Me._messageForm Is Nothing Then
     ' Example message: "CaseDocket 2 of 5 : " followed by the text from the stamping event.
     Me._messageForm.ChangeMessage("CaseDocket " & Me.nowstampingcasedocketnumber.ToString & " of " & Me.totalcaseDocketsToStamp.ToString & " : " & ptext)
     Me._messageForm.Increment(increment)
   End If

 End Sub

 Private Sub StampAllImages()
   Me.totalcaseDocketsToStamp = Me.ScanBatch.CaseDockets.Count
   Me.nowstampingcasedocketnumber = 0


   ' This disposes a progress form left over from an earlier call.
   If Not Me._messageForm Is Nothing Then
     Me._messageForm.Dispose()
     Me._messageForm = Nothing
   End If
   Try
     Me._messageForm = New frmProgress
     Me._messageForm.StartPosition = FormStartPosition.CenterScreen
     Me._messageForm.Text = "Stamping Progress"
     Me._messageForm.Show()
     Application.DoEvents()

     For Each CaseDocket As cCaseDocket In Me.ScanBatch.CaseDockets
       nowstampingcasedocketnumber += 1
       Try
         Me._messageForm.StartProgress("Stamping Images", CaseDocket.Documents(0).Count, 0)
         ' The handler is removed in Finally so the docket's collection stops calling into this
         ' form once that docket is done or has failed.
         AddHandler CaseDocket.Documents(0).NowStamping, AddressOf HandleStampingEvent
         CaseDocket.Documents(0).StampImagesAsync(CaseDocket.FileDate)
       Finally
         RemoveHandler CaseDocket.Documents(0).NowStamping, AddressOf HandleStampingEvent
       End Try
     Next
   Finally

     Me._messageForm.ForceClose()
     Me._messageForm.Dispose()
     Me._messageForm = Nothing
   End Try
   Me.fg.Row = -1
   If Me.fg.Rows.Count > Me.fg.Rows.Fixed Then
     Me.fg.Row = Me.fg.Rows.Fixed
   End If

 End Sub

 Private Sub FinishAsyncImprint()
   ' With nothing queued, the cursor is left as it is.
   If Me.ImprintDocuments.Count = 0 Then
     Exit Sub
   End If
   Try
     Me.Cursor = Cursors.WaitCursor
     Dim SleepCount As Integer = 0
     Dim FinishCount As Integer = 0
     Dim EndLoop As Boolean = False
     Dim doc As cDocument = Nothing
     While Me.ImprintDocuments.Count > 0 AndAlso Not EndLoop
       For i As Integer = 0 To Me.ImprintDocuments.Count - 1
         ' FinishCount adds up across passes. AsyncImprintProcessed keeps a document from being
         ' saved or counted twice when the For loop walks the queue again.
         If Me.ImprintDocuments.ElementAt(i).ImprintFinished AndAlso Not Me.ImprintDocuments.ElementAt(i).AsyncImprintProcessed Then
           FinishCount += 1
           SleepCount = 0
           doc = Me.ImprintDocuments.ElementAt(i)
           ' A failed async stamp is rolled back before Save, so the stored page does not keep a
           ' failed imprint.
           If Not doc.AsyncImprintSuccessful Then
             doc.RollBackImprint()
           End If

           doc.Save()
           doc.DisposeOfImageStream()
           doc.AsyncImprintProcessed = True


           doc = Nothing
         End If
       Next
       If FinishCount = Me.ImprintDocuments.Count Then
         Exit While
       End If

       Sleep(50)
       SleepCount += 1
       ' A finished document resets SleepCount, so this gives up only after 150 polls of 50 ms
       ' (about 7.5 seconds) in which no stamp finishes, not after 7.5 seconds in total.
       If SleepCount >= 150 Then
         EndLoop = True

       End If
     End While
     If EndLoop Then
       ' On timeout the leftover documents are dequeued and the unsuccessful ones rolled back
       ' without being saved, then the user is told.
       While Me.ImprintDocuments.Count > 0
         doc = Me.ImprintDocuments.Dequeue
         If Not doc Is Nothing AndAlso Not doc.AsyncImprintSuccessful Then
           doc.RollBackImprint()
         End If
       End While
       doc = Nothing
       MessageBox.Show("Not all images were stamped", "Stamping Failure", MessageBoxButtons.OK, MessageBoxIcon.Information)
     End If

   Catch ex As Exception
     ShowError(ex, "")
   Finally
     Me.Cursor = Cursors.Default
     ' The queue is emptied even after an error, so the next scan never waits on documents from
     ' this one.
     Me.ImprintDocuments.Clear()
   End Try
 End Sub
#End Region

#End Region

End Class
