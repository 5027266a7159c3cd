' Lets the scan-batch form split and merge scanned pages into case dockets on the grid, delete
' pages or whole documents, flag bad images, print the batch summary and prepare the keying text
' boxes. Each grid row holds one page: its UserData is the cDocument and column 12 holds the
' cCaseDocket it belongs to, while a Document icon in column 0 marks a row whose page begins a
' document. SetDocumentIndicator and RemoveDocumentIndicator keep these in step by renumbering
' PageSequence and moving pages between dockets' first document collections, saving each change.
' After rows change, the methods re-select a grid row or reset the viewer page, then call
' RefreshRowImage so the grid and viewer show the new state.
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.CivilTraffic
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtConstants
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinListView
Imports Microsoft.VisualBasic.FileIO
Imports FENRIZA.Court.Classes
Imports CitationScanTransmitterInternal

Partial Public Class frmScanBatch
    Inherits FENRIZA.DradaNo.FENRIZAForm

    ''' <summary>
    ''' Deletes the page shown in the viewer, or on a first page in docket view offers to delete the
    ''' whole document. In docket view the grid row is offset by the viewer page, so Grid.Row 4 on
    ''' viewer page 3 gives row 6.
    ''' </summary>
    Private Sub DeleteDocumentFromBatch()
        Dim ctd As cCaseDocket = Nothing
        Dim conv As cDocument = Nothing
        Dim currRow As Integer = Grid.Row
        If CurrentQueueType.ViewStyle = eViewStyle.Docket Then
            currRow += (Viewer.PageNumber - 1)
        End If
        If Not Viewer.CurrentDocument Is Nothing Then
            ' A single page is removed in image view or for any page after the first; a first page
            ' in docket view goes to the whole-document prompt.
            If CurrentQueueType.ViewStyle = eViewStyle.Image OrElse (Not Viewer.CurrentDocument Is Nothing AndAlso Viewer.CurrentDocument.PageSequence > 1) Then
                If MessageBox.Show("Are you sure you wish to delete this page?", "Confirm Delete Page.", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                    conv = Viewer.CurrentDocument
                    Dim intOldSeq As Integer = Viewer.CurrentDocument.PageSequence
                    ' The docket is read from column 12 before the row is cleared, and the page is
                    ' removed from its first document collection by document and page sequence.
                    ctd = Grid.Rows(currRow).Item(12)
                    ctd.Documents(0).DeletePage(conv.DocumentSequence, conv.PageSequence)
                    Grid.Rows(currRow).UserData = Nothing
                    Grid.Rows(currRow).Item(12) = Nothing
                    Grid.Rows.Remove(currRow)
                    ' Repaints from the removed row down, because every row below it moved up by
                    ' one.
                    Grid.Invalidate(currRow, 0, Grid.Rows.Count - 1, Grid.Cols.Count - 1)

                    Grid.Update()
                    ' When the first page is removed and pages remain, in image view the row now
                    ' at currRow gets the Document icon as the new start of the document.
                    If intOldSeq = 1 Then
                        If ctd.Documents(0).Count > 0 AndAlso CurrentQueueType.ViewStyle = eViewStyle.Image Then
                            Grid.SetCellImage(currRow, 0,
                                         My.Resources.Document_16)
                        End If
                    End If
                    If CurrentQueueType.ViewStyle = eViewStyle.Image Then
                        ' Row is set to -1 first so the next assignment is a change of row even
                        ' when the index is the same; the same index is kept if a row still exists
                        ' there, else the row above is chosen unless it is a fixed row.
                        Grid.Row = -1
                        If Grid.Rows.Count - 1 >= currRow Then
                            Grid.Row = currRow
                        ElseIf Grid.Rows.Fixed <= currRow - 1 Then
                            Grid.Row = currRow - 1
                        End If
                    Else
                        ' In docket view the page number is set to 1 and back so it is reassigned
                        ' even when its value stays the same; if the deleted page was the last,
                        ' the viewer steps back one page.
                        If Viewer.Documents.Count >= Viewer.PageNumber Then
                            Dim x As Integer = Viewer.PageNumber
                            Viewer.PageNumber = 1
                            Viewer.PageNumber = x
                        Else
                            Viewer.PageNumber -= 1
                        End If
                    End If
                End If
            Else
                If MessageBox.Show("First Page of the document, delete the entire document?", "Delete Entire Document", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                    Dim lngSelectedRow As Integer = Grid.Row
                    ctd = Grid.Rows(lngSelectedRow).Item(12)
                    Dim i As Integer = 0
                    ' Walks down from the selected row while column 12 still holds the same
                    ' docket. After a full run i ends at Rows.Count, so RemoveRange gets exactly
                    ' the number of rows that matched.
                    For i = lngSelectedRow To Grid.Rows.Count - 1
                        If Not i > Grid.Rows.Count - 1 Then
                            If Not DirectCast(Grid.Rows(i)(12), cCaseDocket) Is ctd Then
                                Exit For
                            Else
                                Grid.Rows(i).UserData = Nothing
                                Grid.Rows(i).Item(12) = Nothing
                            End If
                        End If
                    Next
                    Grid.Rows.RemoveRange(lngSelectedRow, i - lngSelectedRow)
                    Grid.Invalidate(lngSelectedRow, 0, Grid.Rows.Count - 1, Grid.Cols.Count - 1)

                    ' The docket leaves the batch collection before its pages and its own record
                    ' are deleted.
                    If Me.ScanBatch.CaseDockets.Contains(ctd.ID) Then Me.ScanBatch.CaseDockets.Remove(ctd.ID)
                    ctd.Documents(0).DeleteAll()
                    ctd.Delete(True)
                    Grid.Row = -1
                    If Grid.Rows.Count - 1 >= currRow Then
                        Grid.Row = currRow
                    ElseIf Grid.Rows.Fixed <= currRow - 1 Then
                        Grid.Row = currRow - 1
                    End If
                ElseIf MessageBox.Show("Are you sure you wish to delete this page?", "Confirm Delete Page.", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                    conv = CurrentDocument
                    ctd = Grid.Rows(currRow).Item(12)
                    ctd.Documents(0).DeletePage(conv.DocumentSequence, conv.PageSequence)
                    Grid.Rows(currRow).UserData = Nothing
                    Grid.Rows(currRow).Item(12) = Nothing
                    Grid.Rows.Remove(currRow)
                    Grid.Invalidate(currRow, 0, Grid.Rows.Count - 1, Grid.Cols.Count - 1)

                    Grid.Update()
                    ' If pages remain, the viewer returns to page 1; otherwise the selection moves
                    ' as in the other branches.
                    If ctd.Documents(0).Count > 0 Then
                        Viewer.RefreshPageNumber(1)
                    Else
                        Grid.Row = -1
                        If Grid.Rows.Count > currRow Then
                            Grid.Row = currRow
                        ElseIf Grid.Rows.Fixed <= currRow - 1 Then
                            Grid.Row = currRow - 1
                        End If
                    End If
                End If
            End If
            ' Redraws the row at currRow with empty text arguments after every branch, even when
            ' each prompt was declined.
            RefreshRowImage(currRow, False, "", "", "", True)
        End If
    End Sub

#Region "Handling Document Indicator Bar"
    ''' <summary>
    ''' Toggles the bad-image flag on the current page and needs a data row above 0 selected. The
    ''' column 1 flag turns black when bad and green when cleared. Every row's document is then
    ''' counted to reset the batch's BadImageCount, so two flagged rows give 2 however many toggles
    ''' happened.
    ''' </summary>
    Private Sub MarkBadImage()
        If CurrentDocument Is Nothing OrElse Grid.Row < 1 Then
            Exit Sub
        End If
        CurrentDocument.BadImage = Not CurrentDocument.BadImage
        If CurrentDocument.BadImage AndAlso Grid.Row > 0 Then
            Grid.SetCellImage(Grid.Row, 1, My.Resources.Status_Flag_Black)
        Else
            Grid.SetCellImage(Grid.Row, 1, My.Resources.Status_Flag_Green)
        End If
        Dim intBadImageCount As Integer = 0
        Dim conv As cDocument = Nothing
        For Each x As C1.Win.C1FlexGrid.Row In Grid.Rows
            conv = x.UserData
            If Not conv Is Nothing AndAlso conv.BadImage Then
                intBadImageCount += 1
            End If
            conv = Nothing
        Next

        ScanBatch.BadImageCount = intBadImageCount

        ' The page is saved after the count is stored, and only the toggled status cell is
        ' repainted.
        Me.CurrentDocument.Save()
        Grid.Invalidate(Grid.Row, 1)

        Grid.Update()
    End Sub
    ''' <summary>
    ''' Prints the batch summary text to a printer chosen in the print dialog, naming the job with
    ''' the batch ID. Nothing prints without a batch or when the dialog is cancelled, and Using
    ''' disposes both objects.
    ''' </summary>
    Public Sub PrintSummary()
        If Not ScanBatch Is Nothing Then
            Using tp As New CivilTraffic.TextPrint(ScanBatch.GetBatchSummarySheetText)
                Using p As New PrintDialog
                    If p.ShowDialog = DialogResult.OK Then
                        tp.PrinterSettings = p.PrinterSettings
                        tp.DocumentName = String.Format("Batch Scan Summary ({0})", ScanBatch.ID.ToString)
                        tp.Print()
                    End If
                End Using
            End Using
        End If

    End Sub

    ''' <summary>
    ''' Marks the selected page as the start of a new document; only queues allowing EditDockets or
    ''' CreateDockets may do this.
    ''' </summary>
    Private Sub SetDocumentIndicator()
        If CurrentQueueType Is Nothing OrElse
               Not CurrentQueueType.CanAllowAnyOf("EditDockets,CreateDockets") Then
            Exit Sub
        End If
        'if the flag is set to create docket only, just put a new docket for a new row
        'without worrying about pages
        If ScanBatch.ScanBatchType.DocketsOnly Then
            ' A new docket dated with the batch file date goes on a new row. When a data row sits
            ' above it (index above 1), columns 3 to 7 are copied from that row and its column 4
            ' text is passed to RefreshRowImage.
            Dim rNew As C1.Win.C1FlexGrid.Row = fg.Rows.Add
            rNew.Item(12) = New cCaseDocket(CourtGlobal.Database, CourtGlobal.Globals)
            DirectCast(rNew.Item(12), cCaseDocket).DocketDate = ScanBatch.FileDate
            fg.Row = rNew.Index
            Dim rPrevious As C1.Win.C1FlexGrid.Row = Nothing
            If fg.Row > 1 Then
                rPrevious = fg.Rows.Item(rNew.Index - 1)
                For i As Integer = 3 To 7
                    rNew.Item(i) = rPrevious.Item(i)
                Next
                rNew.Invalidate()
            End If
            fg.Select(rNew.Index, 4)
            If Not rPrevious Is Nothing Then
                RefreshRowImage(rNew.Index, False, rPrevious.Item(4).ToString, "", "", True)
            Else
                RefreshRowImage(rNew.Index, False, "", "", "", True)
            End If
            Exit Sub
        End If

        Dim intSelectedRow As Integer = 0
        intSelectedRow = FindRowWithDocument(CurrentDocument)


        Dim lngStartSequence As Integer = 1
        Dim conv As cDocument = Nothing
        conv = TryCast(Grid.Rows(intSelectedRow).UserData, cDocument)
        ' Only a page after the first can start a new document; a first page or a row without a
        ' document skips to the selection step. The row gets the Document icon and is shown, and
        ' its status icon depends on the view style.
        If Not conv Is Nothing AndAlso conv.PageSequence > 1 Then
            Grid.SetCellImage(intSelectedRow, 0, My.Resources.Document_16)
            Grid.Rows(intSelectedRow).Visible = True
            If CurrentQueueType.ViewStyle = eViewStyle.Image Then
                Grid.SetCellImage(intSelectedRow, 1, My.Resources.Status_Flag_Green)
            Else
                Grid.SetCellImage(intSelectedRow, 1, My.Resources.Menu_Edit_16)
            End If
            ' The new docket is created in the batch collection and saved before pages are
            ' attached, so its ID can be stored on each page.
            Dim ctd As cCaseDocket = ScanBatch.CaseDockets.CreateNew
            ctd.ScanBatchID = ScanBatch.ID
            ctd.DocketDate = ScanBatch.FileDate
            ctd.Save()
            Grid.Rows(intSelectedRow).Item(12) = ctd
            ' Moves this page and those after it into the new docket, renumbering from 1 and
            ' stopping at the next page that already starts a document. Pages 3, 4 and 5 of a
            ' five-page document become pages 1, 2 and 3; the counter also advances over rows
            ' without a document.
            For i As Integer = intSelectedRow To Grid.Rows.Count - 1
                Dim c As cDocument = DirectCast(Grid.Rows(i).UserData, cDocument)
                If Not c Is Nothing Then
                    If c.PageSequence = 1 Then
                        Exit For
                    End If
                    c.SourceTableName = "tblCaseDocket"
                    c.SourceTableID = ctd.ID
                    c.PageSequence = lngStartSequence
                    c.Save()
                    ' Each page leaves its old parent collection before joining the new docket's
                    ' first document collection, and Contains keeps it from being added twice.
                    If Not c.ParentDocuments Is Nothing Then
                        c.ParentDocuments.Remove(c)
                    End If
                    If Not ctd.Documents(0).Contains(c.ID) Then
                        ctd.Documents(0).Add(c)
                    End If
                    Grid.Rows(i).Item(12) = ctd
                    RefreshRowImage(i, False, "", "", "", False)
                End If
                lngStartSequence += 1
            Next
            CaseDocket = ctd
        End If
        ' If the selection does not change, the viewer is pointed straight at the current
        ' CaseDocket's pages and reset to page 1.
        If Grid.Row <> intSelectedRow Then
            Grid.Row = intSelectedRow
        Else
            CurrentDocument = conv
            Viewer.Documents = CaseDocket.Documents(0)
            Viewer.SetPageNumber(1)
            Viewer.UpdateImageCount()
        End If
    End Sub

    ''' <summary>
    ''' Joins the document starting at the selected row onto the document above it, the reverse of
    ''' SetDocumentIndicator. It is blocked for dockets-only batches and for queues without
    ''' EditDockets or CreateDockets.
    ''' </summary>
    Private Sub RemoveDocumentIndicator()
        If CurrentQueueType Is Nothing OrElse
            Not CurrentQueueType.CanAllowAnyOf("EditDockets,CreateDockets") OrElse
            ScanBatch.ScanBatchType.DocketsOnly Then
            Exit Sub
        End If
        Dim blnDeleteLast As Boolean = False
        ' On the first data row there is nothing above to join onto, so the only action left is
        ' removing an empty docket row, one whose documents give Count(1) of 0.
        If Grid.Row <= 1 Then
            Dim k As cCaseDocket = TryCast(Grid.Rows(fg.Row).Item(12), cCaseDocket)
            If Not k Is Nothing AndAlso k.Documents(0).Count(1) = 0 Then
                blnDeleteLast = True
            Else
                Exit Sub
            End If
        End If
        Dim conv As cDocument = Nothing
        Dim intSelectedRow As Integer = Grid.Row
        Dim lngSourceID As Integer = 0
        Dim lngStartSequence As Integer = 0
        Dim conv2 As cDocument = Nothing
        If Not blnDeleteLast Then
            conv = Grid.Rows(intSelectedRow).UserData
            ' A page that is not the first of its document has no indicator to remove.
            If Not conv Is Nothing AndAlso conv.PageSequence <> 1 Then
                Exit Sub
            End If
            conv2 = Grid.Rows(intSelectedRow - 1).UserData
            ' The page above is swapped for the instance held in its docket's collection, so
            ' merged pages join that docket's ParentDocuments; its docket ID and next page number
            ' become the merge target.
            Dim ctd2 As cCaseDocket = ScanBatch.CaseDockets.Item(conv2.SourceTableID)
            If Not ctd2 Is Nothing Then
                conv2 = ctd2.Documents(0).GetByDocumentID(conv2.DocumentID)
            End If

            If Not conv2 Is Nothing Then
                lngSourceID = conv2.SourceTableID
                lngStartSequence = conv2.PageSequence + 1
            End If
        End If
        If Not conv Is Nothing Then
            Grid.SetCellImage(intSelectedRow, 0, Nothing)
            Grid.Invalidate(intSelectedRow, 0)
            Grid.Update()
            Dim ctd As cCaseDocket = ScanBatch.CaseDockets.Item(conv.SourceTableID)
            ' A docket missing from the batch collection is loaded by ID and tied to the batch so
            ' it can be removed and deleted below.
            If ctd Is Nothing Then
                ctd = New cCaseDocket(Nothing, Nothing)
                ctd.Load(conv.SourceTableID)
                ctd.ScanBatchID = ScanBatch.ID
                ctd.Save()
            End If
            CaseDocket = ctd

            ' Renumbers the selected document's pages to follow the page above and moves them into
            ' that docket, stopping at the next first page. If the document above ends at page 2,
            ' a three-page document becomes pages 3, 4 and 5. Merged rows stay visible only in
            ' image view.
            For i As Integer = intSelectedRow To Grid.Rows.Count - 1
                Dim c As cDocument = DirectCast(Grid.Rows(i).UserData, cDocument)
                If Not c Is Nothing Then
                    If c.PageSequence = 1 AndAlso i <> intSelectedRow Then
                        Exit For
                    End If
                    c.SourceTableName = "tblCaseDocket"
                    c.SourceTableID = lngSourceID
                    c.PageSequence = lngStartSequence
                    c.Save()
                    c.ParentDocuments.Remove(c)
                    conv2.ParentDocuments.Add(c)
                    Grid.Rows(i).Item(12) = conv2.ParentDocuments.ParentItem
                    RefreshRowImage(i, False, "", "", "", True)
                    Grid.Rows(i).Visible = CurrentQueueType.ViewStyle = eViewStyle.Image
                End If

                lngStartSequence += 1
            Next
            ' The emptied docket is removed from the batch and deleted, then the batch is saved.
            ScanBatch.CaseDockets.Remove(ctd.ID)
            ctd.Delete(True)
            ScanBatch.Save()
            CurrentDocument = conv
            If Grid.Row <> intSelectedRow Then
                Grid.Row = intSelectedRow
                ' The viewer opens at the first merged page when the row changes; otherwise the
                ' document is shown again in the viewer.
                Viewer.SetPageNumber(conv2.PageSequence + 1)
                Viewer.UpdateImageCount()
            Else
                ShowDocumentInViewer(True)
            End If
        Else
            ' Without a page on the row, a docket whose Count(1) is 0 is fetched from the batch by
            ' CaseDocketID, deleted, and its row removed.
            Dim emptyDocket As cCaseDocket = TryCast(Grid.Rows(fg.Row).Item(12), cCaseDocket)
            If Not emptyDocket Is Nothing AndAlso emptyDocket.Documents(0).Count(1) = 0 Then
                emptyDocket = ScanBatch.CaseDockets.Item(emptyDocket.CaseDocketID)
                emptyDocket.Delete(True)
                Grid.Rows(Grid.Row).Item(12) = Nothing
                emptyDocket = Nothing
                Grid.Rows.Remove(fg.Row)
            End If
        End If
    End Sub

#End Region
#Region "Options for keying documents"
    ''' <summary>
    ''' Creates the docket entry and case number text boxes on first use, then sets their look on
    ''' every call: no border, tabs accepted, final height 30, the docket box multiline at width 300
    ''' and the case number in upper case. Errors are reset and the grid is shown.
    ''' </summary>
    Private Sub StartKeyingDocket()
        If _docketTextBox Is Nothing Then _docketTextBox = New DocketEntryTextBox(Nothing, DocketEntryTextBox.DocketEntryText.Docket)
        With _docketTextBox
            .AcceptsTab = True
            .Multiline = True
            .Height = 20
            .Width = 300
            .BorderStyle = BorderStyle.None
            .Height += 10
        End With

        If _caseNumberTextBox Is Nothing Then _caseNumberTextBox = New TextBox
        With _caseNumberTextBox
            .CharacterCasing = CharacterCasing.Upper
            .Height = 20
            .BorderStyle = BorderStyle.None
            .Height += 10
            .AcceptsTab = True
        End With
        Me._hasErrors = False
        fg.Visible = True
    End Sub

#End Region


End Class
