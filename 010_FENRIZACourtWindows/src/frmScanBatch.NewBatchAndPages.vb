' Creates a new scan batch, adds scanned images to the current case docket as documents, replaces
' pages, and keeps grid rows in step with the docket and document objects. StartNewScanBatch asks
' for batch settings, calls CreateScanBatch to check out the batch and open its first queue, may
' start scanning, then prunes dockets that got no pages and selects the first row. Each grid row
' holds its cDocument in UserData and its cCaseDocket in the CaseDocketObject cell, and
' RefreshInsertRow and the event handlers read the row through these. ScanBatch, CaseDocket,
' CurrentDocument, MyScanMode, _pagesToBeScanned and the ImprintDocuments queue are shared across
' these methods.
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court
Imports FENRIZA.Court.Business
Imports FENRIZALib
Imports System.IO
Imports FENRIZA.FENRIZALib.DataUtilities
Imports DrarivanTwainBridge
Imports System.Runtime.InteropServices

Partial Public Class frmScanBatch
    Inherits FENRIZA.DradaNo.FENRIZAForm

    ''' <summary>
    ''' Fills one grid row from the cDocument in its UserData and the cCaseDocket in its
    ''' CaseDocketObject cell; a Nothing row or a row without a document is left unchanged.
    ''' </summary>
    Private Sub RefreshInsertRow(ByVal row As Row)

        If Not row Is Nothing Then
            Dim doc As cDocument = TryCast(row.UserData, cDocument)
            If Not doc Is Nothing Then
                Select Case CurrentQueueType.ViewStyle
                    Case eViewStyle.Table
                        row.Visible = True
                    Case eViewStyle.Pages
                        ' In Pages view only the first page of a document keeps its row visible,
                        ' so a three-page document shows one row and its page 2 and page 3 rows
                        ' are hidden.
                        If doc.PageSequence > 1 Then
                            row.Visible = False
                        Else
                            row.Visible = True
                        End If
                End Select
                row(eCol.Index) = ""
                ' Only the first page row gets the document icon; other pages have their image
                ' cleared so an icon left from an earlier fill does not remain.
                If doc.PageSequence = 1 Then

                    Grid.SetCellImage(row.Index, eCol.Index, My.Resources.Document_16)
                Else
                    Grid.SetCellImage(row.Index, eCol.Index, Nothing)
                End If

                If Not doc Is Nothing Then row(eCol.ID) = doc.ID.ToString
                SetDocumentStatusImage(row.Index) 'Cleanup grid images instead of building each time

                Grid.SetCellImage(row.Index, eCol.Type, My.Resources.Status_Flag_Red)

                Dim cs As cCaseDocket = row.Item(eCol.CaseDocketObject)

                If Not cs Is Nothing Then
                    ' Date.MinValue means no docket date, so the cell is left blank instead of
                    ' showing that date.
                    If cs.DocketDate > Date.MinValue Then
                        row(eCol.DocketDate) = cs.DocketDate.ToShortDateString
                    Else
                        row(eCol.DocketDate) = ""
                    End If

                    ' A positive CaseID means the docket belongs to a case; the case is opened to
                    ' copy its style, alerts, number, year, sequence, court and type into the row
                    ' and the case button, and the Finally block closes it even if one of those
                    ' lookups throws.
                    If cs.CaseID > 0 Then
                        SetButtonCaseStyleText()
                        Dim c As cCase = Nothing
                        Try
                            c = Globals.OpenGlobalCase(cs.CaseID)
                            If Not c Is Nothing Then
                                btnCaseStyle.Text = c.CaseStyle

                                btnCaseAlerts.Visible = True
                                LoadCaseAlerts(c, False)

                                row(eCol.CaseNumber) = c.CaseNumber
                                row(eCol.CaseYear) = c.CaseOpenYear
                                row(eCol.CaseSequence) = c.CaseSequenceNumber
                                row(eCol.CourtType) = c.CourtType
                                ' A case type ID of zero or less is shown as blank rather than
                                ' looked up in Globals.CaseTypes.
                                If c.CaseTypeID > 0 Then
                                    row(eCol.CaseType) = Globals.CaseTypes.ItemByID(c.CaseTypeID).CaseType
                                Else
                                    row(eCol.CaseType) = ""
                                End If
                                UpdateCaseFileLocation(c, row)
                            End If

                        Finally
                            If Not c Is Nothing Then
                                Globals.CloseGlobalCase(c, False)
                            End If
                        End Try
                        row(eCol.Text) = cs.DocketText.Trim
                        row(eCol.Code) = cs.DocketCode.Trim
                    Else
                        ' The docket has no case, so case columns are cleared and the case button
                        ' and alerts button are reset.
                        row(eCol.CaseNumber) = String.Empty
                        row(eCol.CaseYear) = String.Empty
                        row(eCol.CaseSequence) = String.Empty
                        row(eCol.CourtType) = String.Empty
                        row(eCol.CaseType) = String.Empty
                        row(eCol.Text) = cs.DocketText.Trim
                        row(eCol.Code) = cs.DocketCode.Trim
                        btnCaseStyle.Text = "No Case Selected"
                        btnCaseAlerts.Visible = False
                    End If
                    ' These writes run after both branches, so the cells end up with the untrimmed
                    ' docket code and text.
                    row(eCol.Code) = cs.DocketCode
                    row(eCol.Text) = cs.DocketText

                    row(eCol.ImageExpectedCount) = cs.ExpectedImageCount
                    ' The file count is the Count(1) value of the docket's first document
                    ' collection.
                    row(eCol.ImageFileCount) = cs.Documents(0).Count(1)
                    row(eCol.ScanBatchID) = cs.ScanBatchID

                    row(eCol.ReferenceNumber) = cs.FormatReferenceNumber

                    row(eCol.PageSeq) = doc.PageSequence
                End If
                cs = Nothing
            End If
        End If

    End Sub

    ''' <summary>
    ''' When the docket text editor finishes, the grid commits its edit and a Tab keystroke moves
    ''' focus on; nothing happens once the grid is gone.
    ''' </summary>
    Private Sub _docketTextBox_FinishEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles _docketTextBox.FinishEdit
        If Not fg Is Nothing AndAlso Not fg.IsDisposed Then
            fg.FinishEditing()
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub _currentDocument_BatchModeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _currentDocument.BatchModeChanged
        If Not CurrentDocument Is Nothing AndAlso Not CaseDocket Is Nothing Then
            If Not fg.IsDisposed Then
                If Not fg.Disposing Then
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Skipped while _AfterSelChange is set, so a mode change raised during selection handling does
    ''' not redraw the row; with no selected row (fg.Row below zero) the image update is skipped but
    ''' the action drop-down is still rebuilt.
    ''' </summary>
    Private Sub _caseDocket_BatchModeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _caseDocket.BatchModeChanged
        If Not _AfterSelChange Then
            If Not CurrentDocument Is Nothing AndAlso Not CaseDocket Is Nothing Then
                If Not fg.IsDisposed Then
                    If Not fg.Disposing Then
                        Dim row As Integer = fg.Row
                        If row >= 0 Then
                            SetDocumentStatusImage(CurrentDocument, row) 'Cleanup grid images instead of building each time
                        End If
                        SetOptionsInActionDropDown()
                    End If

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the current docket's formatted reference number in the selected row, or blank when the
    ''' number is zero or less, and repaints only that cell.
    ''' </summary>
    Private Sub _caseDocket_ReferenceNumberChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _caseDocket.ReferenceNumberChanged
        If fg.IsDisposed OrElse fg.Disposing Then Exit Sub

        Dim row As Integer = fg.Row
        If row < 0 Then Exit Sub

        If CaseDocket.ReferenceNumber > 0 Then
            fg.Rows(row).Item(eCol.ReferenceNumber) = CaseDocket.FormatReferenceNumber
            fg.Invalidate(row, eCol.ReferenceNumber)

        Else
            fg.Rows(row).Item(eCol.ReferenceNumber) = ""
            fg.Invalidate(row, eCol.ReferenceNumber)
        End If
    End Sub

    ''' <summary>
    ''' Matches rows by object identity with Is, not by ID, so another cCaseDocket instance with the
    ''' same ID is not found; the first match wins and -1 means no match or a grid that is being
    ''' disposed.
    ''' </summary>
    Private Function GetRowForCaseDocket(ByVal pcaseDocket As cCaseDocket) As Integer
        If fg.IsDisposed OrElse fg.Disposing Then Return -1

        Dim row As Integer = -1

        For index As Integer = 0 To fg.Rows.Count - 1
            If TryCast(fg.Rows(index).Item(eCol.CaseDocketObject), cCaseDocket) Is pcaseDocket Then
                row = index
                Exit For
            End If
        Next
        Return row
    End Function

    ''' <summary>
    ''' _newbatch stays True for the whole call and is reset at the end; when the dialog is
    ''' cancelled only the scan drop-down is refreshed.
    ''' </summary>
    Public Sub StartNewScanBatch(Optional ByVal passedScanBatchTypeID As Integer = 0)
        Try

            _newbatch = True
            Using dialog As New frmScanBatchDate(passedScanBatchTypeID)
                If dialog.ShowDialog = DialogResult.OK Then
                    ' The chosen batch type becomes the main form's preferred type for the next
                    ' dialog.
                    If Not HandleToMainForm Is Nothing Then HandleToMainForm.PreferredScanbatchtypeID = CIntFromObj(dialog.pittScanBatchType.Value)

                    ' A batch type with no queues stops here before any form state changes, since
                    ' CreateScanBatch opens the next queue in the type's sequence.
                    If Globals.ScanBatchTypes.ItemByID(dialog.ScanBatch.ScanBatchTypeID).ScanBatchQueueTypes.Count = 0 Then
                        MessageBox.Show(
                            text:=String.Format("Batch type {0} does not have any queues!", Globals.ScanBatchTypes.ItemByID(dialog.ScanBatch.ScanBatchTypeID).ScanBatchTypeCode),
                            caption:="Setup Problem",
                            buttons:=MessageBoxButtons.OK,
                            icon:=MessageBoxIcon.Information)
                        Exit Sub
                    End If

                    ' Selection, current docket and current document are cleared before the new
                    ' batch replaces the old one, so nothing from the previous batch stays
                    ' selected.
                    Grid.Row = -1
                    CaseDocket = Nothing
                    CurrentDocument = Nothing
                    MyScanMode = ScanMode.Scan
                    PreviewScan = dialog.PreviewScan

                    ' Layout is suspended while the batch is built and resumed in the Finally
                    ' block and again after it.
                    fg.SuspendLayout()

                    _showUI = dialog.ScanWithUI
                    btnShowUI.BackColor = If(_showUI,
                        Color.OrangeRed, Color.Transparent)
                    Scan1.ShowUI = dialog.ScanWithUI


                    ' The batch is checked out and its first queue opened before its
                    ' ExpectedPageCount is read into _pagesToBeScanned.
                    CreateScanBatch(dialog.ScanBatch)
                    _pagesToBeScanned = ScanBatch.ExpectedPageCount
                    _scanDuplex = dialog.ScanDuplex

                    ' Scanning starts only when the batch type is not dockets-only and at least
                    ' one page is expected; the batch's ExpectedPageCount is then written back
                    ' from _pagesToBeScanned as it stands after scanning.
                    If Not ScanBatch.ScanBatchType.DocketsOnly AndAlso _pagesToBeScanned > 0 Then
                        StartScanning(False, True, False, False)

                        ScanBatch.ExpectedPageCount = _pagesToBeScanned
                    End If

                    Dim blnDeletingCaseDocket As Boolean = False
                    Dim cs As cCaseDocket = Nothing

                    ' Walks backward so deleting a docket does not shift the indexes still to
                    ' visit; a docket whose first document collection is empty, such as one
                    ' created but never given a page, is deleted.
                    For index As Integer = ScanBatch.CaseDockets.Count - 1 To 0 Step -1
                        cs = ScanBatch.CaseDockets.Items(index)
                        If cs.Documents(0).Count = 0 Then
                            cs.Delete(True)
                            blnDeletingCaseDocket = True
                        End If
                    Next
                    ' Setting ScanBatch to Nothing and back runs the property's setter again for
                    ' the pruned batch.
                    If blnDeletingCaseDocket Then
                        Dim o As cScanBatch = ScanBatch
                        ScanBatch = Nothing
                        ScanBatch = o
                    End If

                    Try
                        ' More than one row means there is a row at index 1; setting Row to -1
                        ' first forces a real selection change even if row 1 was already current.
                        If fg.Rows.Count > 1 Then
                            fg.Row = -1
                            fg.Row = 1
                            fg.Select(1, 1)

                            ' While imprinting, the status bar and wait cursor are shown and
                            ' DoEvents lets the form repaint; _StampingFileDate is True only
                            ' inside this block.
                            If ScanBatch.ImprintImage Then


                                HandleToMainForm.StatusBarText = "Stamping Images"

                                _StampingFileDate = True

                                Application.UseWaitCursor = True
                                Application.DoEvents()

                                fg.SuspendLayout()
                                Viewer.Visible = False
                                fg.ResumeLayout()
                                _viewer.Visible = True

                                If fg.Rows.Count > 1 Then
                                    fg.Select(1, 1)
                                End If

                                HandleToMainForm.StatusBarText = ""

                                Application.UseWaitCursor = False
                                Application.DoEvents()

                                _StampingFileDate = False
                            End If
                        End If

                        ' Any exception in this block is swallowed here, so it does not reach
                        ' ShowError in the outer handler.
                        SetOptionsInScanDropdown()

                    Catch ex As Exception

                    End Try
                Else
                    SetOptionsInScanDropdown()
                    Exit Sub
                End If
            End Using

        Catch ex As Exception

            ShowError(ex, "")
        Finally
            fg.ResumeLayout()
        End Try
        fg.ResumeLayout()
        _allowContinuousScanStamping = False
        _newbatch = False
    End Sub

    ''' <summary>
    ''' After a new file date is saved, ImageStamped is cleared on every document of every docket,
    ''' and documents already stamped are marked PreviouslyStamped, before restamping from page 1 to
    ''' CaseDocket's count; only ScanBatch is checked, so CaseDocket must already be set.
    ''' </summary>
    Private Sub ChangeFileDate()
        If ScanBatch Is Nothing Then Exit Sub
        Dim dialog As New frmGetDateTime("File", ScanBatch.FileDate)
        If dialog.ShowDialog = DialogResult.OK Then
            ScanBatch.FileDate = dialog.SelectedDate
            ScanBatch.Save()

            For Each cs As cCaseDocket In ScanBatch.CaseDockets
                For Each doc As cDocument In cs.Documents(0)
                    If doc.ImageStamped Then
                        doc.PreviouslyStamped = True ' Indicates that the actual file date was already stamped once
                    End If
                    doc.ImageStamped = False
                Next
            Next

            StampImagesAfterScan(ScanMode.Scan, 1, CaseDocket.Documents(0).Count(1))
        End If
        dialog.Dispose()
    End Sub


    Private Sub SetDuplexScanning(setting As Boolean)
        Scan1.SetScanDuplex(setting)
    End Sub

    ''' <summary>
    ''' Clears the current batch, checks out the new one, opens the queue that comes first in the
    ''' type's sequence (asked for with 0), and only then assigns and saves it as ScanBatch.
    ''' </summary>
    Private Sub CreateScanBatch(batch As cScanBatch)
        ScanBatch = Nothing
        batch.CheckoutBatch(False)
        batch.OpenQueue(Globals.ScanBatchTypes.ItemByID(batch.ScanBatchTypeID).ScanBatchQueueTypes.GetNextQueueTypeInSequence(batch.ScanBatchTypeID, 0), True)
        ScanBatch = batch
        ScanBatch.Save()
    End Sub

    ''' <summary>
    ''' Adds a new docket to the current batch, first asking for a batch when there is none; the
    ''' docket takes the batch file date and default docket code, and its text is copied only when
    ''' that code is positive and known.
    ''' </summary>
    Private Sub CreateCaseDocketRecord()
        If ScanBatch Is Nothing Then
            Using dialog As New frmScanBatchDate(0)
                If dialog.ShowDialog() = DialogResult.OK Then
                    CreateScanBatch(dialog.ScanBatch)

                    CaseDocket = ScanBatch.CaseDockets.CreateNew
                    With CaseDocket
                        .SetScanBatchID(ScanBatch)
                        .DocketDate = ScanBatch.FileDate
                        .DocketCodeID = ScanBatch.DefaultDocketCodeID
                        If .DocketCodeID > 0 AndAlso Globals.DocketCodes.Contains(.DocketCodeID) Then
                            .DocketText = Globals.DocketCodes(.DocketCodeID).DocketText
                        End If
                        .Save()
                    End With
                    _gridLoading = True
                    _newDocument = True
                    _gridLoading = False
                End If
            End Using
        Else
            CaseDocket = ScanBatch.CaseDockets.CreateNew
            With CaseDocket
                .SetScanBatchID(ScanBatch)
                .DocketDate = ScanBatch.FileDate
                .DocketCodeID = ScanBatch.DefaultDocketCodeID
                If .DocketCodeID > 0 AndAlso Globals.DocketCodes.Contains(.DocketCodeID) Then
                    .DocketText = Globals.DocketCodes(.DocketCodeID).DocketText
                End If
                .Save()
            End With
        End If

        ' Queue types that assign reference numbers mark the new docket to receive one.
        If Not CurrentQueueType Is Nothing Then
            If CurrentQueueType.AssignReferenceNumbers Then
                CaseDocket.AssignReferenceNumber = True
            End If
        End If

        ' Append mode falls back to plain Scan once a new docket has been created.
        If MyScanMode = ScanMode.AppendPage Then MyScanMode = ScanMode.Scan

    End Sub


    ''' <summary>
    ''' obj must be an Image because of the CType cast; the docket is saved first when it has no ID
    ''' yet, so the new document's SourceTableID refers to a stored docket.
    ''' </summary>
    Private Function AddDocument(ByVal obj As Object, Optional ByVal createGridRow As Boolean = True) As cDocument
        Dim newDoc As cDocument = Nothing
        Dim currentimage As Image = CType(obj, Image)

        Try

            If CaseDocket.CaseDocketID <= 0 Then
                CaseDocket.Save()
            End If

            newDoc = CaseDocket.Documents(0).CreateNew

            With newDoc
                .DocumentExtension = "tif"
                .DocumentSequence = 1
                .SourceTableName = "tblCaseDocket"
                .SourceTableID = CaseDocket.ID
                ' PageSequence is the collection's Count read right after CreateNew, so it depends
                ' on how many documents the docket already holds.
                .PageSequence = CaseDocket.Documents(0).Count
                'whether you do next line or set Viewer.TotalPages after the save, both cause ImageViewer to raise PageChange event
                .ExpectedPageCount = ScanBatch.DefaultDocumentCount
                .Save()

                'assign the image
                If ScanBatch.ImprintImage Then
                    ' With imprinting, the document is queued and its compressed image held in
                    ' ImageToImprint instead of being saved now.
                    ImprintDocuments.Enqueue(newDoc)
                    .ImageToImprint = TiffUtilities.SaveBitmapAsStreamwithCCITT4Compression_AsyncSafe(currentimage)

                Else
                    .SaveImage(TiffUtilities.SaveBitmapAsStreamwithCCITT4Compression_AsyncSafe(currentimage), False, 0, False, "", True, True)
                End If

                CaseDocket.KeyedStatus = ""
                ' A docket with a positive ID keeps its ExpectedImageCount; otherwise it takes
                ' _pagesToBeScanned.
                CaseDocket.ExpectedImageCount = If(CaseDocket.CaseDocketID > 0, CaseDocket.ExpectedImageCount, _pagesToBeScanned)
                CaseDocket.Save()

                ScanBatch.Save()

            End With

            ' The new row is tied to the document and docket, checked, and marked BatchMode.Add;
            ' for a later page the row of page 1 is refreshed, e.g. page 3 added at row 7
            ' refreshes row 5, assuming the pages sit on adjacent rows.
            If createGridRow Then
                Dim newRow As Row = Grid.Rows.Add
                newRow.UserData = newDoc
                newRow.Item(eCol.CaseDocketObject) = CaseDocket
                newRow.Item(eCol.Checked) = True
                newDoc.BatchMode = BatchMode.Add

                SetDocumentStatusImage(newDoc, newRow.Index)

                If newDoc.PageSequence > 1 AndAlso Not _allowContinuousScanStamping Then
                    RefreshRow(newRow.Index - (newDoc.PageSequence - 1))
                End If

            End If

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            ' The image is disposed in every case, so the caller must not use it after this call.
            If Not currentimage Is Nothing Then
                currentimage.Dispose()
            End If
        End Try
        ' The last grid row is refreshed even when createGridRow is False, unless continuous
        ' stamping is on.
        If Not _allowContinuousScanStamping Then
            RefreshRow(Grid.Rows.Count - 1)
        End If
        Return newDoc

    End Function

    ''' <summary>
    ''' Looks up the page at document sequence 1 and StartInsertingAtSequence in the docket; if
    ''' there is none, the image is appended as a new page instead.
    ''' </summary>
    Private Function ReplacePage(ByVal img As Image) As cDocument
        Dim newDoc As cDocument = Nothing
        Dim rowindex As Integer = Grid.Row
        Dim strm As MemoryStream = Nothing

        Try
            newDoc = ScanBatch.CaseDockets.ItemByID(CaseDocket.ID).Documents(0).GetByDocumentSequencePageSequence(1, StartInsertingAtSequence)

            If newDoc Is Nothing Then
                newDoc = AppendPage(img)
                Return newDoc
            Else

                ' In Pages view the row is found by document ID, since the selected row may not be
                ' the page being replaced.
                If CurrentQueueType.ViewStyle = eViewStyle.Pages Then
                    For Each r As Row In fg.Rows

                        If CIntFromObj(r.Item(eCol.ID)) = newDoc.DocumentID Then
                            rowindex = r.Index
                            Exit For
                        End If

                    Next
                End If
                newDoc.ParentCollection = ScanBatch.CaseDockets.ItemByID(CaseDocket.ID).Documents(0)

                If ScanBatch.ImprintImage Then
                    ImprintDocuments.Enqueue(newDoc)
                    newDoc.ImageToImprint = TiffUtilities.SaveBitmapAsStreamwithCCITT4Compression_AsyncSafe(img)
                Else

                    ' The old image stream and bytes are dropped before the replacement is saved
                    ' over the same document.
                    newDoc.DisposeOfImageStream()
                    Array.Resize(newDoc.DocumentBytes, 0)
                    newDoc.DocumentBytes = Nothing
                    newDoc.SaveImage(TiffUtilities.SaveBitmapAsStreamwithCCITT4Compression_AsyncSafe(img), True, 0, True, "", True, True)

                    Grid.Rows(rowindex).Item(eCol.CaseDocketObject) = ScanBatch.CaseDockets.ItemByID(CaseDocket.ID)

                    'Required for multiple dockets grouping on 1 case scanbatch can have

                    'reset the reference the Case Docket is pointing to
                    For Each r As Row In fg.Rows
                        If TypeOf r.Item(eCol.CaseDocketObject) Is cCaseDocket AndAlso CType(r.Item(eCol.CaseDocketObject), cCaseDocket).ID = CaseDocket.ID Then
                            r.Item(eCol.CaseDocketObject) = ScanBatch.CaseDockets.ItemByID(CaseDocket.ID)
                        End If
                    Next

                    ' The row's UserData now points at the replaced document, so later refreshes
                    ' read the new image.
                    Grid.Rows(rowindex).UserData = newDoc

                    ' Required to keep image viewer & grid in sync when reassigning documents via a module3 command from the file cabinet view
                    If CurrentQueueType.ViewStyle = eViewStyle.Pages Then _viewer.CurrentDocument = newDoc
                End If
                ' The replaced page is rechecked and its QC and verify users and dates are cleared
                ' before saving.
                Grid.Rows(rowindex).Item(eCol.Checked) = True
                newDoc.QCByUserID = 0
                newDoc.VerifyByUserID = 0
                newDoc.QCDate = Nothing
                newDoc.VerifyDate = Nothing

                newDoc.Save()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            If Not strm Is Nothing Then
                strm.Dispose()
            End If
        End Try
        ' With imprinting the row is not refreshed here.
        If Not ScanBatch.ImprintImage Then RefreshRow(rowindex)
        Return newDoc
    End Function

    ''' <summary>
    ''' Saves the batch and checks it in if it is checked out, disposes the docket group, clears the
    ''' _scanBatch field directly rather than through the property, then closes global cases and
    ''' empties the viewer.
    ''' </summary>
    Private Sub CloseScanBatch()
        If Not ScanBatch Is Nothing Then
            ScanBatch.Save()
            If ScanBatch.IsCheckedOut Then
                CheckInBatch()
            End If
        End If

        If Not _docketGroupDockets Is Nothing Then _docketGroupDockets.Dispose() : _docketGroupDockets = Nothing

        _scanBatch = Nothing
        CloseGlobalCases()
        Viewer.ClearViewer()
        btnBatchInfo.Text = ""
    End Sub

    ''' <summary>
    ''' Insert and append call StartScanning with the same flags; only MyScanMode, set first, tells
    ''' them apart.
    ''' </summary>
    Private Sub InsertNewPage()
        MyScanMode = ScanMode.InsertPage
        StartScanning(False, False, True, False)

    End Sub

    Private Sub AppendNewPage()
        MyScanMode = ScanMode.AppendPage
        StartScanning(False, False, True, False)
    End Sub
End Class
