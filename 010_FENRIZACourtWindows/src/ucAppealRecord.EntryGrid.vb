' Draws the record's index entries into the fgEntry grid and turns grid events and entry commands
' (hide, edit, move, merge, split) into changes on TheRecord. Each grid row keeps its cIndexEntry
' in UserData, and most handlers find the entry through it; several steps also assume an entry
' sits at grid row Index + 1, below one fixed row. Commands change the entry first, redraw its row
' with RefreshRow, then call Repaginate, and moves call ReindexAfterDrag before Repaginate so that
' page numbers follow the new order. Selection sets the shared CurrentSelectedEntry and
' CurrentSelectedEntryPageNumber, which the hide, merge and split commands read, and handlers do
' nothing while the loading flag is set.
Imports FENRIZA.Court.Business

Partial Public Class ucAppealRecord
    Inherits FENRIZA.DradaNo.FENRIZAUserControl


    ''' <summary>
    ''' The values double as grid column numbers (Index = 0 through Pages = 6), so their order must
    ''' match the column layout of fgEntry.
    ''' </summary>
    Private Enum enumfgCol
        Index
        SkipEntry
        AutoNumber
        HiddenImage
        [Date]
        Text
        Pages
    End Enum

    Public Enum enumScanType
        ScanDocument
        RescanPage
        Append
        Insert
    End Enum

    Public Enum enumViewMode
        Document
        Entry
        None
    End Enum


    ''' <summary>
    ''' Redraws one grid row from its entry: Header and HeaderExtra rows become editable cells,
    ''' while sub-header, footer and report rows become merged text bands. Types outside both
    ''' branches only get the index cell, the user data and the visibility update.
    ''' </summary>
    Private Sub RefreshRow(ByVal pRow As C1.Win.C1FlexGrid.Row, ByVal pEntry As cIndexEntry)

        ' The entry's text is set up here, before DateText, Text and PageText are copied into the
        ' cells below.
        pEntry.SetText(0)
        pRow.Item(enumfgCol.Index) = pRow.Index

        If pEntry.EntryType = cIndexEntry.enumRecordEntryType.Header OrElse _
            pEntry.EntryType = cIndexEntry.enumRecordEntryType.HeaderExtra Then

            ' Header rows are not merged, so each column keeps its own editable value.
            pRow.AllowMerging = False

            If pEntry.NewItem Then
                fgEntry.SetCellStyle(pRow.Index, enumfgCol.Date, "NewItem")
                fgEntry.SetCellStyle(pRow.Index, enumfgCol.Text, "NewItem")
                fgEntry.SetCellStyle(pRow.Index, enumfgCol.Pages, "NewItem")
            Else
                fgEntry.SetCellStyle(pRow.Index, enumfgCol.Date, "Normal")
                fgEntry.SetCellStyle(pRow.Index, enumfgCol.Text, "Normal")
                fgEntry.SetCellStyle(pRow.Index, enumfgCol.Pages, "Normal")
            End If

            If pEntry.Hide Then
                ' The include box is the inverse of Hide: a hidden entry shows unchecked and an
                ' included entry shows checked.
                fgEntry.SetCellStyle(pEntry.Index + 1, enumfgCol.SkipEntry, fgEntry.Styles.Item("Hidden"))
                pRow.Item(enumfgCol.SkipEntry) = False
            Else
                fgEntry.SetCellStyle(pEntry.Index + 1, enumfgCol.SkipEntry, fgEntry.Styles.Item("Used"))
                pRow.Item(enumfgCol.SkipEntry) = True
            End If

            'Column 3 Check box for Automatically Renumber Pages
            If pEntry.RenumberPages Then
                pRow.Item(enumfgCol.AutoNumber) = True
                ' Renumbering entries restyle the page cell.
                fgEntry.SetCellStyle(pRow.Index, enumfgCol.Pages, "Renumber")
                fgEntry.SetCellStyle(pRow.Index, enumfgCol.AutoNumber, "Used")
            Else
                'Manually override page then it would be empty
                If pEntry.StartPage = -1 Then
                    pRow.Item(enumfgCol.AutoNumber) = False
                    fgEntry.SetCellStyle(pRow.Index, enumfgCol.Pages, "Manual")
                    fgEntry.SetCellStyle(pRow.Index, enumfgCol.AutoNumber, "Hidden")
                Else
                    pRow.Item(enumfgCol.AutoNumber) = True
                    fgEntry.SetCellStyle(pRow.Index, enumfgCol.Pages, "ManualWithStartPage")
                    fgEntry.SetCellStyle(pRow.Index, enumfgCol.AutoNumber, "Hidden")
                End If
            End If

            ' An "H" marks an entry that holds at least one hidden document.
            If pEntry.Documents.CountHidden > 0 Then
                fgEntry.SetCellStyle(pEntry.Index + 1, enumfgCol.HiddenImage, fgEntry.Styles.Item("Hidden"))
                pRow.Item(enumfgCol.HiddenImage) = "H"
            Else
                fgEntry.SetCellStyle(pEntry.Index + 1, enumfgCol.HiddenImage, fgEntry.Styles.Item("Used"))
                pRow.Item(enumfgCol.HiddenImage) = ""
            End If

            pRow.Item(enumfgCol.Date) = pEntry.DateText
            pRow.Item(enumfgCol.Text) = pEntry.Text
            pRow.Item(enumfgCol.Pages) = pEntry.PageText
        End If

        ' Text and Pages receive the same value so that the merged row can join them into one
        ' band; the three narrow columns are blanked for the same reason.
        If pEntry.EntryType = cIndexEntry.enumRecordEntryType.SubHeader Then
            pRow.AllowMerging = True
            fgEntry.SetCellStyle(pRow.Index, enumfgCol.SkipEntry, fgEntry.Styles.Item("NormalMerge"))
            fgEntry.SetCellStyle(pRow.Index, enumfgCol.AutoNumber, fgEntry.Styles.Item("NormalMerge"))
            fgEntry.SetCellStyle(pRow.Index, enumfgCol.HiddenImage, fgEntry.Styles.Item("NormalMerge"))

            pRow.Item(enumfgCol.SkipEntry) = ""
            pRow.Item(enumfgCol.AutoNumber) = ""
            pRow.Item(enumfgCol.HiddenImage) = ""

            fgEntry.SetCellStyle(pRow.Index, enumfgCol.Date, fgEntry.Styles.Item("Normal"))
            fgEntry.SetCellStyle(pRow.Index, enumfgCol.Text, fgEntry.Styles.Item("Normal"))
            fgEntry.SetCellStyle(pRow.Index, enumfgCol.Pages, fgEntry.Styles.Item("Normal"))
            pRow.Item(enumfgCol.Text) = pEntry.DateText
            pRow.Item(enumfgCol.Pages) = pEntry.DateText

            pRow.AllowMerging = True
            pRow.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
            ' This sets the alignment of the whole Date column, not just this row.
            fgEntry.Cols.Item(enumfgCol.Date).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter

        ElseIf pEntry.EntryType = cIndexEntry.enumRecordEntryType.SubHeaderExtra OrElse _
            pEntry.EntryType = cIndexEntry.enumRecordEntryType.SubHeaderFirner OrElse _
            pEntry.EntryType = cIndexEntry.enumRecordEntryType.Footer OrElse _
            pEntry.EntryType = cIndexEntry.enumRecordEntryType.Report Then

            pRow.AllowMerging = True
            fgEntry.SetCellStyle(pRow.Index, enumfgCol.SkipEntry, fgEntry.Styles.Item("NormalMerge"))
            fgEntry.SetCellStyle(pRow.Index, enumfgCol.AutoNumber, fgEntry.Styles.Item("NormalMerge"))
            fgEntry.SetCellStyle(pRow.Index, enumfgCol.HiddenImage, fgEntry.Styles.Item("NormalMerge"))

            pRow.Item(enumfgCol.SkipEntry) = ""
            pRow.Item(enumfgCol.AutoNumber) = ""
            pRow.Item(enumfgCol.HiddenImage) = ""

            fgEntry.SetCellStyle(pRow.Index, enumfgCol.Date, fgEntry.Styles.Item("Normal"))
            fgEntry.SetCellStyle(pRow.Index, enumfgCol.Text, fgEntry.Styles.Item("Normal"))
            fgEntry.SetCellStyle(pRow.Index, enumfgCol.Pages, fgEntry.Styles.Item("Normal"))

            pRow.AllowMerging = True
            ' PadLeft(85) right-aligns the trimmed text within 85 characters, so a 5-letter word
            ' gets 80 leading spaces; text longer than 85 characters is left as it is.
            pRow.Item(enumfgCol.Date) = pEntry.Text.Trim.PadLeft(85)
            pRow.Item(enumfgCol.Text) = pEntry.Text.Trim.PadLeft(85)
            pRow.Item(enumfgCol.Pages) = pEntry.Text.Trim.PadLeft(85)
        End If

        ' The cells are repainted at once, before the row is sized to its new content.
        Me.fgEntry.Invalidate(pRow.Index, enumfgCol.SkipEntry, pRow.Index, enumfgCol.Pages)
        Me.fgEntry.Update()

        ' Later handlers use this link to find the entry from its row.
        pRow.UserData = pEntry
        fgEntry.AutoSizeRow(pRow.Index)

        'Hide Hidden Entries.
        If pEntry.Hide Then
            If chkHideUnused.Checked Then
                pRow.Visible = False
            Else
                pRow.Visible = True
            End If
        Else
            pRow.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Drops every row's link to its entry, including the fixed rows, then cuts the grid back to
    ''' its fixed rows. It does nothing while the grid is being or has been disposed.
    ''' </summary>
    Private Sub ClearFgEntry()
        If Me.fgEntry.Disposing OrElse Me.fgEntry.IsDisposed Then Exit Sub

        For x As Integer = 0 To fgEntry.Rows.Count - 1
            fgEntry.Rows.Item(x).UserData = Nothing
        Next

        fgEntry.Rows.Count = fgEntry.Rows.Fixed
    End Sub


    ''' <summary>
    ''' Rows without an entry, such as the fixed header, keep their visibility when hiding.
    ''' Unchecking makes every row visible again.
    ''' </summary>
    Private Sub chkHideUnused_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkHideUnused.CheckedChanged

        If Me.loading Then Exit Sub

        If chkHideUnused.Checked Then
            Dim entry As cIndexEntry = Nothing
            For Each row As C1.Win.C1FlexGrid.Row In Me.fgEntry.Rows
                entry = TryCast(row.UserData, cIndexEntry)
                If entry IsNot Nothing Then
                    If entry.Hide Then
                        row.Visible = False
                    Else
                        row.Visible = True
                    End If
                End If
            Next
            entry = Nothing
        Else
            For Each row As C1.Win.C1FlexGrid.Row In Me.fgEntry.Rows
                row.Visible = True
            Next
        End If

    End Sub

    ''' <summary>
    ''' The entry chosen in the grid becomes the selected entry and its first page is shown.
    ''' </summary>
    Private Sub fgEntry_AfterSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgEntry.AfterSelChange
        ' Rows without an entry leave CurrentSelectedEntry as Nothing, which the hide, merge and
        ' split commands treat as no selection.
        If loading OrElse fgEntry.Row < fgEntry.Rows.Fixed Then Exit Sub
        CurrentSelectedEntry = TryCast(fgEntry.Rows(fgEntry.Row).UserData, cIndexEntry)
        CurrentSelectedEntryPageNumber = 1
    End Sub

    ''' <summary>
    ''' While a block of entries is dragged, the selection stays on that block.
    ''' </summary>
    Private Sub fgEntry_BeforeSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgEntry.BeforeSelChange
        If Me.SelectedDragRows IsNot Nothing Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' The control's shortcuts work while the entry grid has focus, so the grid's keys are handed on.
    ''' </summary>
    Private Sub fgEntry_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgEntry.KeyDown
        ucAppealRecord_KeyDown(sender, e)
    End Sub

    ''' <summary>
    ''' Shows the record document at the current index in the case view, with its docket entry's
    ''' date, case number and text, which also start the new index entry. Nothing clears the view.
    ''' </summary>
    Private Sub LoadDocument(ByVal recordDocument As cRecordDocument, ByVal caseDocket As cCaseDocket)
        ' The previous image is disposed before it is replaced, so each load frees the last one.
        IXMain.Image?.Dispose()
        IXMain.Image = Nothing
        ' With no document, the labels are cleared, but the new-entry fields keep their last
        ' values.
        If recordDocument Is Nothing Then
            lblDocketDate.Text = String.Empty
            lblDocketEntryCaseNumber.Text = String.Empty
            txtDocketText.Text = "None Selected"
        Else
            Try
                Dim docStream As IO.Stream = GetBaseDocuments(recordDocument).GetByDocumentID(recordDocument.DocumentID).ImageStream
                ' A missing stream leaves the view empty without an error.
                If docStream IsNot Nothing Then IXMain.Image = Drarivan.ImagXpressSdk.ImageX.FromStream(IX, docStream)
            Catch ex As Drarivan.ImagXpressSdk.ImageXException
                MessageBox.Show("The image for this document may be corrupt.", "Possible Corrupt Image", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
            lblDocketDate.Text = recordDocument.CaseDocketDate.ToShortDateString
            lblDocketEntryCaseNumber.Text = recordDocument.CaseNumber
            ' Without a docket, the text is taken from the case evidence whose ID matches the
            ' document's CaseDocketID.
            If caseDocket IsNot Nothing Then
                txtDocketText.Text = caseDocket.DocketText
            Else
                txtDocketText.Text = GetListCase(recordDocument.CaseNumber).CaseEvidences.GetByEvidenceID(recordDocument.CaseDocketID).GetAppealEntryText
            End If
            dtpNewEntryDate.Value = recordDocument.CaseDocketDate
            txtNewEntryText.Text = txtDocketText.Text
            lblNewEntryCaseNumber.Text = recordDocument.CaseNumber
        End If
        ' Both branches end by updating the status and position labels.
        SetStatusLabelText()
        SetPositionLabelText()
    End Sub

    ''' <summary>
    ''' A merged record loads the documents of every listed case.
    ''' </summary>
    Private Sub LoadDocuments()
        ' ToList iterates a copy, so if loading a case changes listCases the loop is not
        ' disturbed.
        For Each listCase As cCase In listCases.ToList()
            LoadDocuments(listCase)
        Next
    End Sub

    ''' <summary>
    ''' Numbers the record's pages again; each entry whose pages change is redrawn through
    ''' StartEndPageChanged.
    ''' </summary>
    Private Sub Repaginate()
        ' Nothing is renumbered while no record is loaded.
        If TheRecord IsNot Nothing Then TheRecord.Paginate()
    End Sub

    ''' <summary>
    ''' Skips the selected entry in the record, or includes it again, and numbers the pages anew.
    ''' </summary>
    Private Sub HideEntry()
        If fgEntry.IsDisposed OrElse fgEntry.Disposing OrElse CurrentSelectedEntry Is Nothing Then Exit Sub
        CurrentSelectedEntry.Hide = Not CurrentSelectedEntry.Hide
        ' The entry's row is taken as Index + 1, one past the fixed header row.
        RefreshRow(fgEntry.Rows(CurrentSelectedEntry.Index + 1), CurrentSelectedEntry)
        Repaginate()
    End Sub

    ''' <summary>
    ''' Nothing is saved while no appeal is loaded.
    ''' </summary>
    Private Sub SaveRecord()
        If Appeal IsNot Nothing Then Appeal.SaveRecord()
    End Sub

    Private Function IsGoodExtensionForAppealRecord(ByVal fileName As String) As Boolean
        Return AppealGeneration.IsGoodExtensionForAppealRecord(fileName)
    End Function

    ''' <summary>
    ''' Only the include and auto-number boxes, the date and the text of an index entry row can be
    ''' edited, and nothing while the control is read-only.
    ''' </summary>
    Private Sub fgEntry_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgEntry.BeforeEdit
        ' Edits on the fixed rows, or on rows without an entry, get no entry and are cancelled
        ' below.
        Dim entry As cIndexEntry = If(e.Row >= fgEntry.Rows.Fixed, TryCast(fgEntry.Rows(e.Row).UserData, cIndexEntry), Nothing)
        If Me.ReadOnly OrElse entry Is Nothing OrElse (entry.EntryType <> cIndexEntry.enumRecordEntryType.Header AndAlso entry.EntryType <> cIndexEntry.enumRecordEntryType.HeaderExtra) Then
            e.Cancel = True
            Exit Sub
        End If
        ' The empty case for the four editable columns leaves e.Cancel false; Index, HiddenImage
        ' and Pages are never edited.
        Select Case e.Col
            Case enumfgCol.SkipEntry, enumfgCol.AutoNumber, enumfgCol.Date, enumfgCol.Text
            Case Else
                e.Cancel = True
        End Select
    End Sub

    ''' <summary>
    ''' The edited cell is written to its entry the way the toggle-all boxes do it, and the pages
    ''' are numbered again when skipping or numbering changed.
    ''' </summary>
    Private Sub fgEntry_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgEntry.AfterEdit
        ' The cell already holds the edited value here.
        Dim entry As cIndexEntry = TryCast(fgEntry.Rows(e.Row).UserData, cIndexEntry)
        If entry Is Nothing Then Exit Sub
        Dim value As Object = fgEntry.Rows(e.Row).Item(e.Col)
        Select Case e.Col
            Case enumfgCol.SkipEntry
                ' A checked include box means the entry is used, so Hide takes the opposite value.
                entry.Hide = Not CBoolFromObj(value)
            Case enumfgCol.AutoNumber
                entry.RenumberPages = CBoolFromObj(value)
                ' Unticking auto-numbering also clears both page bounds. For an entry that started
                ' on page 5, StartPage becomes -1, and RefreshRow then shows an unchecked box with
                ' the "Manual" page style.
                If Not entry.RenumberPages Then
                    entry.StartPage = -1
                    entry.EndPage = -1
                End If
            Case enumfgCol.Date
                entry.DateText = CStrFromObj(value)
            Case enumfgCol.Text
                entry.Text = CStrFromObj(value)
        End Select
        RefreshRow(fgEntry.Rows(e.Row), entry)
        ' Date and text edits only redraw the row; pages are renumbered only after changes to
        ' skipping or numbering.
        If e.Col = enumfgCol.SkipEntry OrElse e.Col = enumfgCol.AutoNumber Then Repaginate()
    End Sub

    ''' <summary>
    ''' Moves the selected block of entries one row up (toward the start of the record).
    ''' </summary>
    Private Sub MoveEntryUp()
        Dim rows As List(Of C1.Win.C1FlexGrid.Row) = SelectedEntryRows()
        ' The block cannot move above the first non-fixed row: with one fixed row, a block
        ' starting at row 1 gives 0, which is below Fixed, so nothing happens.
        If rows.Count = 0 OrElse rows(0).Index - 1 < fgEntry.Rows.Fixed Then Exit Sub
        ' The target is the row just above the block's first row; the new order is indexed before
        ' the pages are numbered again.
        MoveSelectedRows(rows(0).Index - 1, rows)
        ReindexAfterDrag(rows)
        Repaginate()
    End Sub

    ''' <summary>
    ''' Moves the selected block of entries one row down (toward the end of the record).
    ''' </summary>
    Private Sub MoveEntryDown()
        Dim rows As List(Of C1.Win.C1FlexGrid.Row) = SelectedEntryRows()
        ' A block whose last row is already the grid's last row stays where it is.
        If rows.Count = 0 OrElse rows.Last.Index + 1 >= fgEntry.Rows.Count Then Exit Sub
        MoveSelectedRows(rows(0).Index + 1, rows)
        ReindexAfterDrag(rows)
        Repaginate()
    End Sub

    ''' <summary>
    ''' Returns the rows of the current selection, in grid order, leaving out fixed rows. With one
    ''' fixed row and a selection from row 0 to row 3, it gives rows 1, 2 and 3. It gives an empty
    ''' list when the grid is disposed or the cursor is on a fixed row.
    ''' </summary>
    Private Function SelectedEntryRows() As List(Of C1.Win.C1FlexGrid.Row)
        If fgEntry.IsDisposed OrElse fgEntry.Disposing OrElse fgEntry.Row < fgEntry.Rows.Fixed Then Return New List(Of C1.Win.C1FlexGrid.Row)
        Return (From lrow As C1.Win.C1FlexGrid.Row In fgEntry.Rows.Cast(Of C1.Win.C1FlexGrid.Row)() Where lrow.Index >= Math.Max(fgEntry.Selection.TopRow, fgEntry.Rows.Fixed) AndAlso lrow.Index <= fgEntry.Selection.BottomRow).ToList
    End Function

    ''' <summary>
    ''' The selected entry's pages are added to the entry above it, and the emptied entry is
    ''' removed from the record.
    ''' </summary>
    Private Sub MergeEntryWithPreviousEntry()
        ' The row above the cursor must be a non-fixed row that holds an entry; otherwise nothing
        ' is merged.
        If CurrentSelectedEntry Is Nothing OrElse fgEntry.Row - 1 < fgEntry.Rows.Fixed Then Exit Sub
        Dim entry As cIndexEntry = CurrentSelectedEntry
        Dim previous As cIndexEntry = TryCast(fgEntry.Rows(fgEntry.Row - 1).UserData, cIndexEntry)
        If previous Is Nothing Then Exit Sub
        ' Pages are appended from first to last, so they keep their order at the end of the
        ' previous entry.
        For page As Integer = 1 To entry.Documents.Count
            previous.Documents.AddAnItem(entry.Documents.GetByPageNumber(page), True)
        Next
        ' The emptied entry is deleted before the previous entry's row is redrawn and the pages
        ' are numbered again.
        TheRecord.DeleteItem(entry.Index)
        RefreshRow(fgEntry.Rows(previous.Index + 1), previous)
        Repaginate()
    End Sub

    ''' <summary>
    ''' The pages of the selected entry from the page shown onward become a new entry for the same
    ''' docket, placed right after it.
    ''' </summary>
    Private Sub SplitEntry()
        Dim entry As cIndexEntry = CurrentSelectedEntry
        ' The split point must be page 2 or later and within the entry; splitting at page 1 would
        ' move every page and leave the original entry empty.
        If entry Is Nothing OrElse CurrentSelectedEntryPageNumber <= 1 OrElse CurrentSelectedEntryPageNumber > entry.Documents.Count Then Exit Sub
        ' The new entry copies the docket's case, ID, date, sequence and text, so both parts stay
        ' tied to the same docket.
        Dim newEntry As New cIndexEntry(entry.EntryType, TheRecord.UseArabicNumbersForVolumes)
        With newEntry
            .CaseNumber = entry.CaseNumber
            .CaseDocketID = entry.CaseDocketID
            .CaseDocketDate = entry.CaseDocketDate
            .CaseDocketSequence = entry.CaseDocketSequence
            .CaseDocketText = entry.CaseDocketText
            .ItemDate = entry.ItemDate
            .DateText = entry.DateText
            .Text = entry.Text
        End With
        ' For a 5-page entry showing page 3, pages 3, 4 and 5 are copied to the new entry.
        For page As Integer = CurrentSelectedEntryPageNumber To entry.Documents.Count
            newEntry.Documents.AddAnItem(entry.Documents.GetByPageNumber(page), True)
        Next
        ' Pages are removed from the last one back to the split point, so removing a page does not
        ' shift the numbers of the pages still to be removed.
        For page As Integer = entry.Documents.Count To CurrentSelectedEntryPageNumber Step -1
            entry.RemovePageNumber(page)
        Next
        TheRecord.AddIndexEntry(newEntry, False, entry.IsEvidenceEntry)
        ' The grid rows are found again by the entry they hold, because AddIndexEntry decides
        ' where the new row appears.
        Dim rows As List(Of C1.Win.C1FlexGrid.Row) = fgEntry.Rows.Cast(Of C1.Win.C1FlexGrid.Row)().Where(Function(r) r.UserData Is newEntry).ToList
        Dim entryRow As C1.Win.C1FlexGrid.Row = fgEntry.Rows.Cast(Of C1.Win.C1FlexGrid.Row)().FirstOrDefault(Function(r) r.UserData Is entry)
        If rows.Count = 1 AndAlso entryRow IsNot Nothing Then
            ' The target is chosen by which side of the original row the new row landed on, so
            ' that it ends up directly after the original.
            MoveSelectedRows(If(rows(0).Index > entryRow.Index, entryRow.Index + 1, entryRow.Index), rows)
            ReindexAfterDrag(rows)
        End If
        ' The original row is redrawn to show its shorter page range, and the shown page goes back
        ' to 1.
        If entryRow IsNot Nothing Then RefreshRow(entryRow, entry)
        CurrentSelectedEntryPageNumber = 1
        Repaginate()
    End Sub

    ''' <summary>
    ''' After a saved record is filled back into the grid, the documents its entries already hold
    ''' are marked used, so that CreateBaseEntries does not list them a second time.
    ''' </summary>
    Private Sub MarkImagesAsUsed()
        ' A set keeps each document ID once, even when two entries hold the same document.
        Dim usedIDs As New HashSet(Of Integer)
        For x As Integer = fgEntry.Rows.Fixed To fgEntry.Rows.Count - 1
            Dim entry As cIndexEntry = TryCast(fgEntry.Rows(x).UserData, cIndexEntry)
            If entry Is Nothing Then Continue For
            For page As Integer = 1 To entry.Documents.Count
                usedIDs.Add(entry.Documents.GetByPageNumber(page).DocumentID)
            Next
        Next
        ' Matching documents in both the main list and its evidence list are flagged; this only
        ' sets Used and never clears it.
        For i As Integer = 0 To MainDocuments.Count - 1
            If usedIDs.Contains(MainDocuments(i).DocumentID) Then MainDocuments(i).Used = True
        Next
        For i As Integer = 0 To MainDocuments.Evidences.Count - 1
            If usedIDs.Contains(MainDocuments.Evidences(i).DocumentID) Then MainDocuments.Evidences(i).Used = True
        Next
    End Sub

    ''' <summary>
    ''' Adds the documents of one piece of evidence, like LoadDocuments does for a docket: images
    ''' go to the evidence list, and a PDF is split into one page each among the case's documents.
    ''' </summary>
    Private Sub FillEvidence(ByVal pcase As cCase, ByVal doOK As Boolean, ByVal pCaseEvidence As cCaseEvidence, ByVal docsCase As Dictionary(Of String, cRecordDocument), ByVal evidenceCase As Dictionary(Of Integer, cRecordDocument))
        Dim lDocuments As cDocuments = pCaseEvidence.Evidence.Documents
        For x As Integer = 0 To lDocuments.Count - 1
            Dim doc As cDocument = lDocuments.Items(x)
            ' With MultiAppealIndexType 2, the passed-in doOK is replaced for each document: only
            ' documents of this appeal or with AppealID 0 are taken. Otherwise the passed-in value
            ' applies to every document.
            If CourtGlobal.Globals.Settings.MultiAppealIndexType = 2 Then
                doOK = doc.AppealID = Appeal.AppealID OrElse doc.AppealID = 0
            End If
            If Not doOK Then Continue For
            If doc.eDocumentExtension = eImageType.PDF Then
                AddPDFToList(pCaseEvidence.ExhibitDate, 0, pcase, doc, docsCase, True)
            ElseIf Not evidences.ContainsKey(doc.DocumentID.ToString) Then
                Dim de As New cRecordDocument(doc, pCaseEvidence.ExhibitDate, pcase.CaseNumber, 0, True, 0)
                evidences.Add(doc.DocumentID.ToString, de)
                evidenceCase.Add(doc.DocumentID, de)
            End If
        Next
    End Sub

End Class
