' Shows the page images of the selected record entry in a viewer and lets the user reorder grid
' rows by dragging them. LoadDocImage finds the document for a page and copies connection and
' storage settings onto TheRecord. It then either hands the entry's documents to
' HandlePDFDocuments, which builds one combined PDF through GetPDFFromDocuments and
' GetDocumentBytes, or decodes the stream into IXDoc. EntryAdded and EntryRemoved events from
' TheRecord keep fgEntry rows in step with the record. An Alt+drag on row headers fills
' SelectedDragRows, DragOver moves the block while the drag runs, and a Move result triggers
' ReindexAfterDrag before SelectedDragRows is cleared.
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Shared.ImageManipulation

Partial Public Class ucAppealRecord
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

    ''' <summary>
    ''' Shows the given page of CurrentSelectedEntry, or the empty panel when nothing valid is
    ''' selected. The status and position labels are refreshed at the end, but not on the two early
    ''' returns (grid disposing, unsupported extension).
    ''' </summary>
    Private Sub LoadDocImage(ByVal pPageNumber As Integer)
        ' Once the grid is being disposed, nothing on the form is touched.
        If fgEntry.Disposing OrElse fgEntry.IsDisposed Then
            Return
        End If

        ' The accepted range is 0 through Documents.Count inclusive, so with 3 documents, pages 0
        ' to 3 go on to the lookup below.
        If CurrentSelectedEntry Is Nothing OrElse pPageNumber < 0 OrElse pPageNumber > CurrentSelectedEntry.Documents.Count Then
            ' The old image is disposed before it is dropped so its resources are freed now rather
            ' than left for the garbage collector.
            If IXDoc.Image IsNot Nothing Then
                IXDoc.Image.Dispose()
                IXDoc.Image = Nothing
            End If
            pnlNoDisplay.BringToFront()
            txtDocketText.Text = "None Selected"
            Label11.Hide()
            lblFileType.Text = ""
            ImageContainerPanel.SendToBack()
        Else
            Dim docImage As Drarivan.ImagXpressSdk.ImageX = Nothing
            Dim rd As cRecordDocument = CurrentSelectedEntry.Documents.GetByPageNumber(pPageNumber)
            ' Only extensions accepted here reach the viewer; any other file shows the placeholder
            ' with its type and returns before a stream is opened.
            If IsGoodExtensionForAppealRecord(rd.DocumentRecord_DocumentExtension) = True Then
                pnlNoDisplay.SendToBack()
                ImageContainerPanel.BringToFront()

            Else
                pnlNoDisplay.BringToFront()
                Label11.Show()
                ' GetExtension keeps the dot, so a path ending in ".docx" shows "( .DOCX file )".
                lblFileType.Text = $"( {IO.Path.GetExtension(rd.ImagePath).ToUpper()} file )"
                ImageContainerPanel.SendToBack()
                Return
            End If

            Dim imageType As String = String.Empty
            SetHideButtonColor(rd.Hide)
            Dim docStream As IO.Stream = Nothing
            Try
                ' A positive AppealRecordEntryID means the page lives in this appeal's record
                ' entries; otherwise its documents are found through GetBaseDocuments (evidence,
                ' appeal entry or case docket).
                If CurrentSelectedEntry.AppealRecordEntryID > 0 Then

                    'For things that already came from before 5.0 that are not part of the original package.
                    Try
                        ' The original image is chosen only when the document has one and the
                        ' record is not set to show redacted images; otherwise the access type is
                        ' left as it was.
                        If Appeal.AppealRecordEntries(CurrentSelectedEntry.AppealRecordEntryID).Documents(0).GetByDocumentID(rd.DocumentID).HasOriginalImage AndAlso TheRecord.UseRedactedImages = False Then
                            Appeal.AppealRecordEntries(CurrentSelectedEntry.AppealRecordEntryID).Documents(0). _
                                GetByDocumentID(rd.DocumentID).ImageAccessType = eImageAccessType.OriginalImage
                        End If
                        ' Any exception in the lookup or fetch is swallowed, leaving docStream
                        ' Nothing, which leads to the missing-image message below.
                        docStream = Appeal.AppealRecordEntries(CurrentSelectedEntry.AppealRecordEntryID).Documents(0).GetByDocumentID(rd.DocumentID).ImageStream
                    Catch
                    End Try

                    If docStream Is Nothing Then

                        ' imageType is used only as a description of the entry for the user
                        ' messages, not as a file type.
                        imageType = $"Appeal Record Item with text = '{CurrentSelectedEntry.Text}' and date of {CurrentSelectedEntry.DateText} and page number {pPageNumber.ToString}"
                    End If
                Else
                    Try
                        ' Same original-versus-redacted rule as the appeal branch, applied to the
                        ' document found through GetBaseDocuments.
                        If GetBaseDocuments(rd).GetByDocumentID(rd.DocumentID).HasOriginalImage AndAlso TheRecord.UseRedactedImages = False Then
                            GetBaseDocuments(rd).GetByDocumentID(rd.DocumentID).ImageAccessType = eImageAccessType.OriginalImage
                        End If
                        docStream = GetBaseDocuments(rd).GetByDocumentID(rd.DocumentID).ImageStream
                    Catch
                    End Try
                    If docStream Is Nothing Then
                        imageType = $"Docket Entry with text = '{CurrentSelectedEntry.CaseDocketText}' and date of {CurrentSelectedEntry.CaseDocketDate.ToShortDateString()} and page number {pPageNumber.ToString}"
                    End If
                End If
                ' These settings are copied onto TheRecord before any bytes are fetched, because
                ' GetDocumentBytes reads the web-service flag, connection string, endpoint and
                ' storage type from it.
                TheRecord.Lookups = Globals.Lookups
                TheRecord.UseWebService = Globals.Settings.DesktopUseImageWebService
                TheRecord.ConnectionString = Database.GetConnectionStringFull()
                TheRecord.ImageServiceEndpoint = Globals.Settings.ImageWebServiceEndPoint
                TheRecord.PagesPerAppealsWordDocument = Globals.Settings.PagesPerAppealsWordDocument
                TheRecord.SaveStorageType = If(Globals.Settings.StoreImagesInDB, eStorageType.Database, eStorageType.FileSystem)

                If docStream IsNot Nothing Then
                    ' In the PDF branch the whole entry's documents are shown as one combined PDF;
                    ' docStream only decides that an image exists.
                    If CurrentCanBePDF() Then
                        HandlePDFDocuments(CurrentSelectedEntry.Documents)
                    Else
                        IXDoc.BringToFront()
                        Try
                            ' On a decode failure docImage stays Nothing, so the viewer ends up
                            ' cleared after the message.
                            docImage = Drarivan.ImagXpressSdk.ImageX.FromStream(IX, docStream)
                        Catch ex As Drarivan.ImagXpressSdk.ImageXException
                            imageType = If(CurrentSelectedEntry.AppealRecordEntryID > 0, $"Appeal Record Item with text = '{CurrentSelectedEntry.Text}' and date of {CurrentSelectedEntry.DateText} and page number {pPageNumber.ToString}", $"Docket Entry with text = '{CurrentSelectedEntry.CaseDocketText}' and date of {CurrentSelectedEntry.CaseDocketDate.ToShortDateString()} and page number {pPageNumber.ToString}")
                            ' The message tells a document still stored as PDF apart from one
                            ' whose image is possibly damaged.
                            If GetBaseDocuments(rd).GetByDocumentID(rd.DocumentID).eDocumentExtension = FENRIZA.Court.Business.eImageType.xPDF Then
                                MessageBox.Show($"The image for {imageType} is still a PDF.", "Image Is Not Converted", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Else
                                MessageBox.Show($"The image for {imageType} may be corrupt.", "Possible Corrupt Image", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                        End Try

                        ' The remove-page tool is hidden when a page decodes and shown when its
                        ' image is missing, in the Else branch below.
                        utmView.Tools("removepage").SharedProps.Visible = False
                        ' The previous image is disposed before the new one is assigned.
                        If Not IXDoc.Image Is Nothing Then
                            IXDoc.Image.Dispose()
                            IXDoc.Image = Nothing
                        End If
                        IXDoc.Image = docImage

                        ' While an index is being created the image is assigned but not resized to
                        ' fit or shown.
                        If _CreatingIndex = False Then
                            IXDoc.AutoResize = Drarivan.ImagXpressSdk.AutoResizeType.BestFit
                            IXDoc.Show()
                        End If

                        ' The zoom set by the best-fit resize is kept in mZoomFactor.
                        mZoomFactor = IXDoc.ZoomFactor
                    End If
                Else
                    MessageBox.Show($"Could not find an image for {imageType}.", "Missing Image", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    utmView.Tools("removepage").SharedProps.Visible = True
                End If
            Finally
                ' The stream is disposed on every path, including when decoding or PDF building
                ' throws.
                If docStream IsNot Nothing Then
                    docStream.Dispose()
                End If
            End Try
        End If
        SetStatusLabelText()
        SetPositionLabelText()
    End Sub
    ''' <summary>
    ''' Does nothing when no PDF browser exists. The loading indicator is hidden in Finally, so it
    ''' clears even if building the PDF throws; the exception still reaches LoadDocImage.
    ''' </summary>
    Private Sub HandlePDFDocuments(ByVal records As cRecordDocuments)
        If _pdfBrowser Is Nothing Then
            Return
        End If
        _pdfBrowser.Visible = True
        _pdfBrowser.BringToFront()
        _pdfBrowser.ShowLoading()
        Try
            Dim docRecord As FENRIZA.Court.Business.cDocument = Nothing
            'Always do a combined view.
            Dim documentBytes As Byte() = GetPDFFromDocuments(TheRecord, records, docRecord, Function(record) GetBaseDocuments(record).GetByDocumentID(record.DocumentID))
            ' docRecord is filled ByRef by GetPDFFromDocuments with the first document that could
            ' be resolved, and its ID identifies the combined PDF to the browser.
            HandlePDFImage(docRecord.DocumentID, documentBytes)
        Finally
            _pdfBrowser.HideLoading()
        End Try
    End Sub

    ''' <summary>
    ''' Shared, so it depends only on its arguments. getDoc maps a record to its stored document and
    ''' may return Nothing. When every record shares one DocumentID and the first resolved document
    ''' is a PDF, that PDF's pages are reordered directly. Otherwise a new PDF is built one page per
    ''' record.
    ''' </summary>
    Public Shared Function GetPDFFromDocuments(ByVal TheRecord As FENRIZA.Court.Business.cRecord, records As cRecordDocuments, ByRef firstDoc As FENRIZA.Court.Business.cDocument,
                                               getDoc As Func(Of cRecordDocument, FENRIZA.Court.Business.cDocument)) As Byte()
        Dim documentBytes As Byte()
        ' records(0) is read before any check, so at least one record is expected.
        firstDoc = getDoc(records(0))
        If firstDoc Is Nothing Then
            ' Falls back to the first record whose document resolves; firstDoc stays Nothing if
            ' none do.
            firstDoc = records.Select(getDoc).FirstOrDefault(Function(x) x IsNot Nothing)
        End If


        'special cases.  Optimize the case of only one document and it being a pdf document already.
        If (firstDoc IsNot Nothing AndAlso firstDoc.eDocumentExtension = eImageType.xPDF) Then
            'Group records by documentid.  In most cases if its 1 document group its just the same document
            If records.GroupBy(Function(x) x.DocumentID).Count = 1 Then
                Dim byt = GetDocumentBytes(TheRecord, firstDoc)
                ' Each record becomes a page operation in EntryPageNumber order. For example,
                ' entry pages 1 and 2 pointing at PDF pages 4 and 2 produce a PDF whose pages are
                ' source pages 4 then 2, each with its record's rotation.
                documentBytes = PDFHelper.GetPDFInCertainOrder(byt, records.OrderBy(Function(x) x.EntryPageNumber).Select(Function(x) New PDFOperation() With {.Page = x.PDFPage, .Rotation = x.Rotation}).ToList, True)
                Return documentBytes
            End If
        End If

        ' The Using block disposes the ABCpdf document after its bytes have been taken.
        Using dc = New WebSupergoo.ABCpdf11.Doc
            For Each rd As cRecordDocument In records.OrderBy(Function(x) x.EntryPageNumber)
                Dim doc As FENRIZA.Court.Business.cDocument = getDoc(rd)
                ' A record whose document cannot be resolved adds no page, so the output can have
                ' fewer pages than records.
                If (doc Is Nothing) Then
                    Continue For
                End If
                Dim docBytes = GetDocumentBytes(TheRecord, doc)

                If doc.eDocumentExtension = FENRIZA.Court.Business.eImageType.xPDF Then
                    ' A PDF source gives only its page rd.PDFPage; any other document is added as
                    ' an image on a new page.
                    PDFHelper.AddDocPageToPdf(dc, docBytes, rd.PDFPage)

                Else
                    PDFHelper.AddImageToPdf(dc, Sub(x) x.SetData(docBytes), 0)
                End If

                'Rotate the page the correct amount
                Dim pageRotation = CType(dc.ObjectSoup(dc.Page), WebSupergoo.ABCpdf11.Objects.Page).Rotation
                ' The record's rotation is added to the page's own rotation. Adding 360 keeps the
                ' result non-negative: 270 + 180 + 360 = 810, Mod 360 = 90, and 0 - 90 + 360 =
                ' 270.
                dc.SetInfo(dc.Page, "/Rotate:Num", ((pageRotation + rd.Rotation + 360) Mod 360).ToString)
            Next

            documentBytes = PDFHelper.GetPDFBytes(dc, True, False, False, False)
        End Using
        Return documentBytes
    End Function

    ''' <summary>
    ''' Sets the document's access type from TheRecord before fetching: original when an original
    ''' path exists and redacted images are off, redacted when they are on, and unchanged otherwise.
    ''' The document object is changed as a side effect. The fetch uses the settings LoadDocImage
    ''' copied onto TheRecord.
    ''' </summary>
    Public Shared Function GetDocumentBytes(ByVal TheRecord As FENRIZA.Court.Business.cRecord, ByVal document As FENRIZA.Court.Business.cDocument) As Byte()
        If document.OriginalDocumentPath.Trim.Length > 0 AndAlso TheRecord.UseRedactedImages = False Then
            document.ImageAccessType = eImageAccessType.OriginalImage
        ElseIf TheRecord.UseRedactedImages Then
            document.ImageAccessType = eImageAccessType.RedactedImage
        End If
        Return document. _
                        GetDocumentBytesWhileAsync_ClientOnly(TheRecord.UseWebService, TheRecord.ConnectionString, TheRecord.ImageServiceEndpoint, TheRecord.SaveStorageType)
    End Function

    Private Sub HandlePDFImage(ByVal documentId As Integer, ByVal documentBytes() As Byte)
        If _pdfBrowser Is Nothing Then
            Return
        End If
        ' PDFs are opened fitted to the full page.
        _pdfBrowser.Load(documentId, documentBytes, PDFZoomToFitType.FullPage, 1, False)
    End Sub

    ''' <summary>
    ''' Finds the document collection a record document belongs to, within the case listed under its
    ''' CaseNumber. For evidence, CaseDocketID holds the evidence ID. A sequence below 1 marks an
    ''' entry of this appeal's record; any other sequence is a case docket.
    ''' </summary>
    Private Function GetBaseDocuments(ByVal precordDocument As cRecordDocument) As cDocuments
        If precordDocument.IsEvidence Then
            Return GetListCase(precordDocument.CaseNumber).CaseEvidences.GetByEvidenceID(precordDocument.CaseDocketID).Evidence.Documents
        ElseIf precordDocument.CaseDocketSequence < 1 Then
            Return GetListCase(precordDocument.CaseNumber).Appeals.GetByAppealID(Me.Appeal.AppealID).AppealRecordEntries.GetByAppealRecordEntryID(precordDocument.CaseDocketID).Documents
        Else
            Return GetListCase(precordDocument.CaseNumber).CaseDockets.GetByCaseDocketID(precordDocument.CaseDocketID).Documents
        End If
    End Function

    ''' <summary>
    ''' Grid rows run one ahead of entry indexes, as in ReindexAfterDrag where an entry's Index is
    ''' its row Index minus one, so entry 0 goes into row 1.
    ''' </summary>
    Public Sub HandleEntryAdded(ByVal pEntry As cIndexEntry, ByVal pIndex As Integer) Handles _TheRecord.EntryAdded
        If fgEntry.IsDisposed OrElse fgEntry.Disposing Then
            Return
        End If

        Try
            ' Layout is suspended during the insert and resumed in Finally, even when an error is
            ' shown.
            fgEntry.SuspendLayout()

            Dim lrow As C1.Win.C1FlexGrid.Row = fgEntry.Rows.Insert(pIndex + 1)
            lrow.AllowMerging = True
            ' The rows after it are numbered again, as when an entry is removed.
            lrow.UserData = pEntry
            refreshGridIndex(lrow.Index)
            ' The hide button colour follows the newly added entry.
            SetHideButtonColor(pEntry.Hide)
        Catch ex As Exception
            ' Errors are shown to the user, not rethrown to the record that raised the event.
            ShowError(ex, "")
        Finally
            fgEntry.ResumeLayout()
        End Try
    End Sub
    ''' <summary>An entry taken out of the record takes its grid row with it; the rows after it are numbered again.</summary>
    Private Sub HandleEntryRemoved(ByVal pEntry As cIndexEntry) Handles _TheRecord.EntryRemoved
        If fgEntry.IsDisposed OrElse fgEntry.Disposing Then Return
        ' The row is matched by reference on UserData; when no row holds the entry, nothing
        ' changes.
        Dim lrow As C1.Win.C1FlexGrid.Row = fgEntry.Rows.Cast(Of C1.Win.C1FlexGrid.Row)().FirstOrDefault(Function(r) r.UserData Is pEntry)
        If lrow Is Nothing Then Return
        Dim lIndex As Integer = lrow.Index
        fgEntry.Rows.Remove(lrow)
        refreshGridIndex(lIndex)
    End Sub
    ''' <summary>
    ''' Gives a moved block the volume of its neighbour row. If the block starts at the first data
    ''' row, the row after it is used; otherwise the row before it is used. With rows 5 to 7
    ''' selected, row 4 supplies the number. The result is 0 when there is no such neighbour.
    ''' </summary>
    Private Function GetVolNumberForRowBlockSelection(ByVal rowSelection As List(Of Row)) As Integer
        Dim lvolNumber As Integer = 0
        If rowSelection IsNot Nothing AndAlso rowSelection.Count > 0 Then
            Dim fRow As Integer = rowSelection.FirstOrDefault.Index
            Dim lRow As Integer = rowSelection.Last.Index
            If fRow = fgEntry.Rows.Fixed Then
                If lRow + 1 < fgEntry.Rows.Count Then
                    lvolNumber = GetVolNumberForRowIndex(lRow + 1)
                End If
            Else
                If fRow - 1 >= fgEntry.Rows.Fixed Then
                    lvolNumber = GetVolNumberForRowIndex(fRow - 1)
                End If
            End If
        End If
        Return lvolNumber
    End Function
    ''' <summary>
    ''' Returns 0 for an index outside the data rows or a row without a cIndexEntry.
    ''' </summary>
    Private Function GetVolNumberForRowIndex(ByVal rowIndex As Integer) As Integer
        Dim lvolNumber As Integer = 0
        If rowIndex >= fgEntry.Rows.Fixed AndAlso rowIndex < fgEntry.Rows.Count Then
            Dim ldrow As Row = fgEntry.Rows(rowIndex)
            If ldrow IsNot Nothing AndAlso ldrow.UserData IsNot Nothing Then
                Dim lentry As cIndexEntry = TryCast(ldrow.UserData, cIndexEntry)
                If lentry IsNot Nothing Then
                    lvolNumber = lentry.VolNumber
                End If
            End If
        End If
        Return lvolNumber
    End Function
    ''' <summary>
    ''' Runs after the rows have been moved, so each row's Index is already its new position. Every
    ''' entry's Index and its slot in TheRecord.IndexEntries are rewritten, and each row is redrawn.
    ''' </summary>
    Private Sub ReindexAfterDrag(ByVal rowSelection As List(Of Row))
        If rowSelection IsNot Nothing AndAlso rowSelection.Count > 0 Then
            Dim fRow As Integer = rowSelection.FirstOrDefault.Index
            Dim lRow As Integer = rowSelection.Last.Index
            ' For example, with the block in rows 4 to 6, row 5 a Volume of number 2 and row 3 in
            ' volume 1: row 4 gets 1, row 6 gets 2, and rows after the block also get 2 until a
            ' Volume row outside it clears the flag.
            Dim lvolNumber As Integer = GetVolNumberForRowBlockSelection(rowSelection)
            Dim lwasInMovedBlock As Boolean = False

            For i As Integer = 1 To fgEntry.Rows.Count - 1
                Dim ldrow As Row = fgEntry.Rows(i)
                If ldrow IsNot Nothing AndAlso ldrow.UserData IsNot Nothing Then
                    Dim lentry As cIndexEntry = DirectCast(ldrow.UserData, cIndexEntry)
                    lentry.Index = ldrow.Index - 1
                    If lentry.EntryType <> cIndexEntry.enumRecordEntryType.Volume Then
                        ' Non-volume rows inside the moved block take the block's volume number.
                        ' After a Volume row inside the block has been passed, every later
                        ' non-volume row takes that volume's number as well, up to the next Volume row.
                        If (i >= fRow AndAlso i <= lRow) OrElse lwasInMovedBlock Then
                            lentry.VolNumber = lvolNumber
                        End If
                    Else
                        If i >= fRow AndAlso i <= lRow Then
                            lwasInMovedBlock = True
                            lvolNumber = lentry.VolNumber
                        Else
                            lwasInMovedBlock = False
                        End If
                    End If
                    TheRecord.IndexEntries(i - 1) = lentry
                    RefreshRow(ldrow, lentry)
                End If
            Next

        End If
    End Sub


    ''' <summary>
    ''' Alt plus a press on a row header drags the rows from the selection's TopRow to BottomRow.
    ''' Renumbering happens only when the drag ends with Move. SelectedDragRows is cleared in
    ''' Finally, so later drag events are ignored.
    ''' </summary>
    Private Sub fgEntry_BeforeMouseDown(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.BeforeMouseDownEventArgs) Handles fgEntry.BeforeMouseDown
        Dim lGrid As C1FlexGrid = CType(sender, C1FlexGrid)
        If lGrid.HitTest(e.X, e.Y).Type = HitTestTypeEnum.RowHeader AndAlso Control.ModifierKeys = Keys.Alt Then
            Try
                Me.SelectedDragRows = (From lrow As Row In lGrid.Rows.Cast(Of Row)() Where lrow.Index >= lGrid.Selection.TopRow AndAlso lrow.Index <= lGrid.Selection.BottomRow).ToList
                If lGrid.DoDragDrop(lGrid.Clip, DragDropEffects.Move) = DragDropEffects.Move Then
                    ReindexAfterDrag(Me.SelectedDragRows)
                End If
            Finally
                Me.SelectedDragRows = Nothing
            End Try
        End If
    End Sub

    ''' <summary>
    ''' While dragging, the grid scrolls and the block is moved under the pointer. Moving down
    ''' scrolls 1 row when the pointer is at or past the bottom row or in the upper part of the
    ''' view, and 3 rows otherwise. Moving up scrolls 1 row, and the top row never goes into the
    ''' fixed rows.
    ''' </summary>
    Private Sub fgEntry_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles fgEntry.DragOver
        Dim lGrid As C1FlexGrid = CType(sender, C1FlexGrid)
        lGrid.SuspendLayout()
        ' The drag event gives screen coordinates, which are converted to the grid's client
        ' coordinates before hit testing.
        Dim lPoint As Point = lGrid.PointToClient(New Point(e.X, e.Y))

        Dim lhit As HitTestInfo = lGrid.HitTest(lPoint.X, lPoint.Y)
        Dim lScrollRow As Integer = lGrid.TopRow
        Dim lMouseRow As Integer = lhit.Row
        Dim lVertScrollSpeed As Integer = 1
        Dim lMouseMinusSelection As Integer = lMouseRow - lGrid.Selection.TopRow
        Dim lMovingDown As Boolean = lMouseMinusSelection > 0
        Dim lTopDiff As Integer = lMouseRow - lGrid.TopRow
        Dim lBottomDiff As Integer = lGrid.BottomRow - lMouseRow

        If lMouseMinusSelection <> 0 Then


            If lMovingDown Then
                ' For example, with TopRow 10, BottomRow 30 and the pointer on row 25, TopDiff 15
                ' is more than BottomDiff 5, so the grid scrolls 3 rows.
                If lMouseRow >= lGrid.BottomRow OrElse lTopDiff <= lBottomDiff Then

                    lScrollRow += (lVertScrollSpeed)
                Else
                    lScrollRow += (lVertScrollSpeed * 3)
                End If
            Else
                lScrollRow -= (lVertScrollSpeed)
            End If

            If lScrollRow < lGrid.Rows.Fixed() Then
                lScrollRow = lGrid.Rows.Fixed()
            End If

            If lGrid.TopRow <> lScrollRow Then
                lGrid.TopRow = lScrollRow
            End If
        End If

        e.Effect = DragDropEffects.Move
        ' The selected rows are moved on every drag-over event, not only at drop.
        fgEntry_DragDrop(fgEntry, e)
        lGrid.ResumeLayout()
    End Sub
    ''' <summary>
    ''' Moves the dragged block to the row under the pointer, and does nothing when no drag is under
    ''' way.
    ''' </summary>
    Private Sub fgEntry_DragDrop(sender As Object, e As DragEventArgs)
        Dim lGrid As C1FlexGrid = CType(sender, C1FlexGrid)

        Dim lPoint As Point = lGrid.PointToClient(New Point(e.X, e.Y))

        Dim lhit As HitTestInfo = lGrid.HitTest(lPoint.X, lPoint.Y)
        Dim lrowTarget As Integer = lhit.Row
        If SelectedDragRows Is Nothing Then
            Return
        End If

        ' The target is pulled back so the whole block fits: with 20 rows and a block of 3, a
        ' target of 18 becomes 17, so rows 17 to 19 are used.
        If (lrowTarget + SelectedDragRows.Count) >= lGrid.Rows.Count Then
            lrowTarget = lGrid.Rows.Count - SelectedDragRows.Count
        End If

        MoveSelectedRows(lrowTarget, SelectedDragRows)
    End Sub

    ''' <summary>
    ''' This function moves the selected entries to the new target location in the grid
    ''' </summary>
    ''' <param name="targetRowIndex">This is the beginning index of the block to insert</param>
    ''' <param name="selectedMoveRows">This is a list of all of the selected rows to insert in the grid</param>
    Private Sub MoveSelectedRows(targetRowIndex As Integer, selectedMoveRows As List(Of C1.Win.C1FlexGrid.Row))
        ' Targets inside the header are ignored. Rows are placed at target + i, last row first
        ' when moving down, so the block keeps its order.
        If targetRowIndex >= fgEntry.Rows.Fixed AndAlso selectedMoveRows IsNot Nothing Then
            ' Moving down means the target is past the block's first row. For example, rows 3 to 5
            ' moved to 8 are placed in order 10, 9, 8.
            Dim lMovingDown As Boolean = selectedMoveRows.Count > 0 AndAlso targetRowIndex > selectedMoveRows(0).Index
            For n As Integer = 0 To selectedMoveRows.Count - 1
                Dim i As Integer = If(lMovingDown, selectedMoveRows.Count - 1 - n, n)
                selectedMoveRows(i).Move(targetRowIndex + i)
            Next
        End If
    End Sub

End Class
