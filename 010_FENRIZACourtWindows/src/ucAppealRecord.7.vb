Imports FENRIZA.Court.Business

Partial Public Class ucAppealRecord
    Inherits FENRIZA.DradaNo.FENRIZAUserControl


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


    Private Sub RefreshRow(ByVal pRow As C1.Win.C1FlexGrid.Row, ByVal pEntry As cIndexEntry)

        pEntry.SetText(0)
        pRow.Item(enumfgCol.Index) = pRow.Index

        If pEntry.EntryType = cIndexEntry.enumRecordEntryType.Header OrElse _
            pEntry.EntryType = cIndexEntry.enumRecordEntryType.HeaderExtra Then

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
                fgEntry.SetCellStyle(pEntry.Index + 1, enumfgCol.SkipEntry, fgEntry.Styles.Item("Hidden"))
                ' The SkipEntry check shows ticked for entries in use and unticked for hidden
                ' entries.
                pRow.Item(enumfgCol.SkipEntry) = False
            Else
                fgEntry.SetCellStyle(pEntry.Index + 1, enumfgCol.SkipEntry, fgEntry.Styles.Item("Used"))
                pRow.Item(enumfgCol.SkipEntry) = True
            End If

            'Column 3 Check box for Automatically Renumber Pages
            If pEntry.RenumberPages Then
                pRow.Item(enumfgCol.AutoNumber) = True
                ' Column 6 is enumfgCol.Pages, so renumbering entries restyle the page cell.
                fgEntry.SetCellStyle(pRow.Index, 6, "Renumber")
                fgEntry.SetCellStyle(pRow.Index, enumfgCol.AutoNumber, "Used")
            Else
                'Manually override page then it would be empty
                If pEntry.StartPage = -1 Then
                    pRow.Item(enumfgCol.AutoNumber) = False
                    fgEntry.SetCellStyle(pRow.Index, enumfgCol.Pages, "Manual")
                    fgEntry.SetCellStyle(pRow.Index, enumfgCol.AutoNumber, "Hidden")
                Else
                    ' An entry with a fixed start page still shows the AutoNumber tick, but its
                    ' cell uses the "Hidden" style.
                    pRow.Item(enumfgCol.AutoNumber) = True
                    fgEntry.SetCellStyle(pRow.Index, enumfgCol.Pages, "ManualWithStartPage")
                    fgEntry.SetCellStyle(pRow.Index, enumfgCol.AutoNumber, "Hidden")
                End If
            End If

            If pEntry.Documents.CountHidden > 0 Then
                fgEntry.SetCellStyle(pEntry.Index + 1, enumfgCol.HiddenImage, fgEntry.Styles.Item("Hidden"))
                ' "H" marks an entry that has at least one hidden document.
                pRow.Item(enumfgCol.HiddenImage) = "H"
            Else
                fgEntry.SetCellStyle(pEntry.Index + 1, enumfgCol.HiddenImage, fgEntry.Styles.Item("Used"))
                pRow.Item(enumfgCol.HiddenImage) = ""
            End If

            pRow.Item(enumfgCol.Date) = pEntry.DateText
            pRow.Item(enumfgCol.Text) = pEntry.Text
            pRow.Item(enumfgCol.Pages) = pEntry.PageText
        End If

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
            ' Text and Pages get the same value so the grid, with merging allowed on this row, can
            ' join the adjacent cells into one span.
            pRow.Item(enumfgCol.Text) = pEntry.DateText
            pRow.Item(enumfgCol.Pages) = pEntry.DateText

            pRow.AllowMerging = True
            pRow.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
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
            ' All three cells get the identical padded string so they merge into a single span.
            ' PadLeft(85) right-aligns the text within 85 characters; longer text is kept whole,
            ' not cut.
            pRow.Item(enumfgCol.Date) = pEntry.Text.Trim.PadLeft(85)
            pRow.Item(enumfgCol.Text) = pEntry.Text.Trim.PadLeft(85)
            pRow.Item(enumfgCol.Pages) = pEntry.Text.Trim.PadLeft(85)
        End If

        ' Only SkipEntry through Pages are repainted; the Index column is left out of the range.
        Me.fgEntry.Invalidate(pRow.Index, enumfgCol.SkipEntry, pRow.Index, enumfgCol.Pages)
        Me.fgEntry.Update()

        ' The entry is kept on the row so the checkbox handler can read Hide again without
        ' reloading.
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

    Private Sub ClearFgEntry()
        ' A grid that is being torn down must not be touched.
        If Me.fgEntry.Disposing OrElse Me.fgEntry.IsDisposed Then Exit Sub

        ' Entry references are dropped from every row, fixed rows included, before the rows go.
        For x As Integer = 0 To fgEntry.Rows.Count - 1
            fgEntry.Rows.Item(x).UserData = Nothing
        Next

        ' Setting Count to Fixed removes every data row and keeps the header rows.
        fgEntry.Rows.Count = fgEntry.Rows.Fixed
    End Sub


    Private Sub chkHideUnused_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkHideUnused.CheckedChanged

        ' Changes made while loading are ignored.
        If Me.loading Then Exit Sub

        If chkHideUnused.Checked Then
            Dim entry As cIndexEntry = Nothing
            For Each row As C1.Win.C1FlexGrid.Row In Me.fgEntry.Rows
                ' Rows without an entry, such as header rows, keep their current visibility.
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
            ' Unchecking shows every row, whatever its entry's Hide value.
            For Each row As C1.Win.C1FlexGrid.Row In Me.fgEntry.Rows
                row.Visible = True
            Next
        End If

    End Sub

    ''' <summary>
    ''' The entry chosen in the grid becomes the selected entry and its first page is shown.
    ''' </summary>
    Private Sub fgEntry_AfterSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgEntry.AfterSelChange
        If loading OrElse fgEntry.Row < fgEntry.Rows.Fixed Then Exit Sub
        CurrentSelectedEntry = TryCast(fgEntry.Rows(fgEntry.Row).UserData, cIndexEntry)
        CurrentSelectedEntryPageNumber = 1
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
        IXMain.Image?.Dispose()
        IXMain.Image = Nothing
        If recordDocument Is Nothing Then
            lblDocketDate.Text = String.Empty
            lblDocketEntryCaseNumber.Text = String.Empty
            txtDocketText.Text = "None Selected"
        Else
            Try
                Dim docStream As IO.Stream = GetBaseDocuments(recordDocument).GetByDocumentID(recordDocument.DocumentID).ImageStream
                If docStream IsNot Nothing Then IXMain.Image = Drarivan.ImagXpressSdk.ImageX.FromStream(IX, docStream)
            Catch ex As Drarivan.ImagXpressSdk.ImageXException
                MessageBox.Show("The image for this document may be corrupt.", "Possible Corrupt Image", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
            lblDocketDate.Text = recordDocument.CaseDocketDate.ToShortDateString
            lblDocketEntryCaseNumber.Text = recordDocument.CaseNumber
            If caseDocket IsNot Nothing Then
                txtDocketText.Text = caseDocket.DocketText
            Else
                txtDocketText.Text = GetListCase(recordDocument.CaseNumber).CaseEvidences.GetByEvidenceID(recordDocument.CaseDocketID).GetAppealEntryText
            End If
            dtpNewEntryDate.Value = recordDocument.CaseDocketDate
            txtNewEntryText.Text = txtDocketText.Text
            lblNewEntryCaseNumber.Text = recordDocument.CaseNumber
        End If
        SetStatusLabelText()
        SetPositionLabelText()
    End Sub

    ''' <summary>
    ''' A merged record loads the documents of every listed case.
    ''' </summary>
    Private Sub LoadDocuments()
        For Each listCase As cCase In listCases.ToList()
            LoadDocuments(listCase)
        Next
    End Sub

    ''' <summary>
    ''' Numbers the record's pages again; each entry whose pages change is redrawn through
    ''' StartEndPageChanged.
    ''' </summary>
    Private Sub Repaginate()
        If TheRecord IsNot Nothing Then TheRecord.Paginate()
    End Sub

    ''' <summary>
    ''' Skips the selected entry in the record, or includes it again, and numbers the pages anew.
    ''' </summary>
    Private Sub HideEntry()
        If fgEntry.IsDisposed OrElse fgEntry.Disposing OrElse CurrentSelectedEntry Is Nothing Then Exit Sub
        CurrentSelectedEntry.Hide = Not CurrentSelectedEntry.Hide
        RefreshRow(fgEntry.Rows(CurrentSelectedEntry.Index + 1), CurrentSelectedEntry)
        Repaginate()
    End Sub

    Private Sub SaveRecord()
        If Appeal IsNot Nothing Then Appeal.SaveRecord()
    End Sub

    Private Function IsGoodExtensionForAppealRecord(ByVal fileName As String) As Boolean
        Return AppealGeneration.IsGoodExtensionForAppealRecord(fileName)
    End Function

End Class
