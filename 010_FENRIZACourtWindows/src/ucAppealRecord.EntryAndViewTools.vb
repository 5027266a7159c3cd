' Handles the appeal record screen's keyboard shortcuts, toolbar clicks and option checkboxes, and
' routes them to helpers that step through source documents or entry pages, attach and detach
' documents, scan, delete, hide and then repaginate. The flags bFormLoaded and loadingcombo gate
' the change handlers, so values are copied into TheRecord only after loading and not while combos
' are being filled. MainDocuments is walked by CurrentDocumentIndex. CurrentSelectedEntry and
' CurrentSelectedEntryPageNumber identify the page on display. ViewMode decides whether navigation
' steps through source documents (Document) or through pages of the selected entry (Entry).
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports FENRIZALib.Conversion
Imports CourtConstants


Partial Public Class ucAppealRecord
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

    ''' <summary>
    ''' Closes each case held in listCases through Globals.CloseGlobalCase, passing False, and then
    ''' empties the list, so a second call has nothing left to close.
    ''' </summary>
    Public Sub ClearCases()
        For Each c As cCase In listCases
            Globals.CloseGlobalCase(c, False)
        Next
        listCases.Clear()
    End Sub

    Private Sub ucAppealRecord_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        ClearCases()
    End Sub

    ''' <summary>
    ''' Works only while fgEntry has focus and Ctrl is held. Ctrl+Up goes to MoveDown, the previous
    ''' page or document, and Ctrl+Down goes to MoveUp, the next one. Setting Handled keeps the grid
    ''' from also acting on the key.
    ''' </summary>
    Private Sub ucAppealRecord_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If fgEntry.Focused AndAlso e.Control Then
            Select Case e.KeyCode
                Case Keys.Up
                    MoveDown()
                    e.Handled = True
                Case Keys.Down
                    MoveUp()
                    e.Handled = True
                Case Keys.R
                    SplitEntry()
                    e.Handled = True
                Case Keys.H
                    HideEntry()
                    e.Handled = True
            End Select
        End If
    End Sub

    Private Sub ucAppealRecord_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The flag is set before the combos load, so change handlers raised during loading pass
        ' this guard. Selecting the first case can therefore fire cboCases_SelectedIndexChanged
        ' and load that case's documents, unless loadingcombo is set.
        bFormLoaded = True
        Try

            SetGridColors(fgEntry, "")
            If bLoadCombos Then
                'Load the ComboBoxes

                LoadCboCases()
                If listCases.Count > 0 Then
                    cboCases.SelectedValue = listCases.Item(0).CaseID
                End If


            End If
            ' Saves the HideDoc tool's original text color so SetHideButtonColor can restore it
            ' after turning it red.
            DefaultHideButtonColor = utmView.Tools.Item("HideDoc").SharedProps.AppearancesSmall.Appearance.ForeColor


        Catch ex As Exception
            ShowError(ex, "")
        Finally
            bFormLoaded = True
            ' Clearing bLoadCombos means a later Load does not refill the case combo.
            bLoadCombos = False
        End Try

    End Sub

    Private Sub chkIncludeEvidence_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIncludeEvidence.CheckedChanged
        If bFormLoaded AndAlso Not loadingcombo Then
            Me.IncludeEvidence = chkIncludeEvidence.Checked
        End If
    End Sub

    Private Sub chkRedact_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRedact.CheckedChanged
        If bFormLoaded AndAlso Not loadingcombo Then
            If Not TheRecord Is Nothing Then
                TheRecord.UseRedactedImages = chkRedact.Checked
            End If
        End If
    End Sub

    Private Sub chkPDF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pdf.CheckedChanged
        If bFormLoaded AndAlso Not loadingcombo Then
            ' Turning PDF off also forces OCR off, both in the checkbox and in the record. Setting
            ' chkOCRPDF.Checked raises its own handler as well.
            TheRecord.GeneratePDF = pdf.Checked
            If Not TheRecord.GeneratePDF Then
                chkOCRPDF.Checked = False
                TheRecord.OCRPDF = False
            End If
        End If
    End Sub

    Private Sub chkOCRPDF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOCRPDF.CheckedChanged
        If bFormLoaded AndAlso Not loadingcombo Then
            ' OCR cannot stay checked while PDF is unchecked. The checkbox is reverted, which
            ' re-enters this handler with False, and the record then takes the final checkbox
            ' state.
            If Not pdf.Checked Then
                chkOCRPDF.Checked = False
            End If
            TheRecord.OCRPDF = chkOCRPDF.Checked
        End If
    End Sub

    Private Sub cboCases_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCases.SelectedIndexChanged
        If bFormLoaded AndAlso Not loadingcombo Then

            ' A negative index means no case is selected, so documents are loaded for Nothing.
            ' Otherwise the selected value is read as a case ID.
            If Me.cboCases.SelectedIndex < 0 Then
                LoadDocuments(Nothing)
            Else
                LoadDocuments(GetListCase(CIntFromObj(cboCases.SelectedValue)))
                ' The backing field is set to -1 before the property is set to 0, so that
                ' assignment always starts from a different value, even if the index was already
                ' 0.
                _CurrentDocumentIndex = -1
                Me.CurrentDocumentIndex = 0
            End If

        End If
    End Sub

    Private Sub utmEntry_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmEntry.ToolClick

        Try

            Select Case e.Tool.Key

                Case "AddEntry" ''does nothing, is done at the microHelpHandling
                Case "UseDocketInfo" ''does nothing, is done at the microHelpHandling
                Case "AddCase" ''does nothing, is done at the microHelpHandling

            End Select

        Catch ex As Exception
            ShowError(ex, "")
        End Try

    End Sub

    Private Sub utmView_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmView.ToolClick

        Try
            ' Note the naming: MoveFront steps backward through MoveDown, and MoveEnd steps
            ' forward through MoveUp.
            Select Case e.Tool.Key
                Case "AddToNew"
                    AddDocumentToNewEntry()
                Case "AddToSelected"
                    AddDocumentToSelectedEntry()
                Case "MoveFront"
                    MoveDown()
                Case "MoveEnd"
                    MoveUp()
                Case "Ignore"
                    IgnoreDocument()
                Case "ToggleView"
                    ToggleView()
                Case "IndexDown"
                    MoveDocumentTowardFrontOfEntry()
                Case "IndexUp"
                    MoveDocumentTowardEndOfEntry()
                Case "Remove"
                    RemoveDocumentFromEntry()
                Case "HideDoc"
                    ToggleHideDocument()
                Case "ScanUI"
                    ShowUI()
                Case "ScanDocument", "Append"
                    ' After an append scan, the page property is set to -1 and then to 1. The
                    ' second assignment always moves from a different value, so the view lands on
                    ' page 1.
                    ScanType = enumScanType.Append
                    ScanObject.ScanDocument(False, False, False)
                    Me.CurrentSelectedEntryPageNumber = -1
                    Me.CurrentSelectedEntryPageNumber = 1
                    Repaginate()
                Case "Insert"
                    ' The current page is captured before scanning. It serves as the insert point
                    ' and is restored once the scan finishes.
                    Dim currentPage As Integer = Me.CurrentSelectedEntryPageNumber
                    ScanCurrentInsertBeforePage = Me.CurrentSelectedEntryPageNumber
                    ScanType = enumScanType.Insert
                    ScanObject.ScanDocument(False, False, False)
                    Me.CurrentSelectedEntryPageNumber = -1
                    Me.CurrentSelectedEntryPageNumber = currentPage
                    Repaginate()
                Case "RescanPage"
                    ScanType = enumScanType.RescanPage
                    ScanObject.ScanDocument(False, False, False)
                    Me.CurrentSelectedEntryPageNumber = -1
                    Me.CurrentSelectedEntryPageNumber = 1
                Case "RescanDocument"
                    DeleteCurrentAppealRecordEntryDocumentsCollection()
                    ScanType = enumScanType.ScanDocument
                    ScanObject.ScanDocument(False, False, False)
                    Me.CurrentSelectedEntryPageNumber = -1
                    Me.CurrentSelectedEntryPageNumber = 1
                    Repaginate()
                Case "DeletePage"
                    ' After a delete, the same page number is kept if enough pages remain. For
                    ' example, deleting page 2 of 3 leaves 2 pages, so page 2 now shows what was
                    ' page 3. Deleting page 3 of 3 leaves 2 pages, which is fewer than 3, so page
                    ' 2 is shown. If no pages are left, the number becomes -1.
                    Dim currentPage As Integer = Me.CurrentSelectedEntryPageNumber
                    DeletePage()

                    If CurrentSelectedEntry.Documents.Count >= currentPage Then
                        Me.CurrentSelectedEntryPageNumber = currentPage
                    ElseIf CurrentSelectedEntry.Documents.Count > 0 Then
                        Me.CurrentSelectedEntryPageNumber = currentPage - 1
                    Else
                        Me.CurrentSelectedEntryPageNumber = -1
                    End If
                    Repaginate()
                Case "DeleteDocument"
                    ' The grid row is set to -1 and then back to the saved row, so the same row is
                    ' selected again after its documents are removed.
                    Dim row As Integer = fgEntry.Row
                    DeleteCurrentAppealRecordEntryDocumentsCollection()
                    fgEntry.Row = -1
                    fgEntry.Row = row
                    Repaginate()
                Case "rotate90", "rotate-90", "fitheight", "bestfit", "fitwidth"
                    PerformView(e.Tool.Key.ToLower)
                Case "zoom50", "zoom75", "zoom100", "zoom125", "zoom150", "zoom200"

                    SetZoom(e.Tool.Key)

                Case "removepage"
                    If MessageBox.Show("Are you sure you want to remove this page?", "Confirm Removal", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                        CurrentSelectedEntry.RemovePageNumber(Me.CurrentSelectedEntryPageNumber)
                        ' Entries whose documents can all be shown as PDF are rebuilt through
                        ' HandlePDFDocuments. Otherwise the page is reset to 1, and the checks
                        ' below keep page 1 if any document remains or set -1 if none do.
                        If CurrentCanBePDF() Then
                            HandlePDFDocuments(CurrentSelectedEntry.Documents)
                        Else
                            Me.CurrentSelectedEntryPageNumber = 1
                            Dim currentPage As Integer = Me.CurrentSelectedEntryPageNumber
                            If CurrentSelectedEntry.Documents.Count >= currentPage Then
                                Me.CurrentSelectedEntryPageNumber = currentPage
                            ElseIf CurrentSelectedEntry.Documents.Count > 0 Then
                                Me.CurrentSelectedEntryPageNumber = currentPage - 1
                            Else
                                Me.CurrentSelectedEntryPageNumber = -1
                            End If
                        End If
                        Repaginate()
                    End If
            End Select

        Catch ex As Exception
            ShowError(ex, "")
        End Try

    End Sub

    ''' <summary>
    ''' Hidden state shows the tool in red with the caption HIDDEN. Otherwise the color saved at
    ''' load is restored and the caption becomes HIDE.
    ''' </summary>
    Private Sub SetHideButtonColor(ByVal hidden As Boolean)
        If hidden Then
            utmView.Tools.Item("HideDoc").SharedProps.AppearancesSmall.Appearance.ForeColor = Color.Red
            utmView.Tools.Item("HideDoc").SharedProps.Caption = "HIDDEN"
        Else
            utmView.Tools.Item("HideDoc").SharedProps.AppearancesSmall.Appearance.ForeColor = DefaultHideButtonColor
            utmView.Tools.Item("HideDoc").SharedProps.Caption = "HIDE"
        End If
    End Sub

    Private Sub ToggleHideDocument()
        ' Flips Hide on the document at the current page number. The grid row is then redrawn from
        ' the cIndexEntry stored in its UserData, and the record is repaginated.
        If CurrentSelectedEntry.Documents.Count > 0 Then
            Dim isHidden As Boolean = CurrentSelectedEntry.Documents.GetByPageNumber(Me.CurrentSelectedEntryPageNumber).Hide
            CurrentSelectedEntry.Documents.GetByPageNumber(Me.CurrentSelectedEntryPageNumber).Hide = Not isHidden
            RefreshRow(fgEntry.Rows.Item(fgEntry.Row), CType(fgEntry.Rows.Item(fgEntry.Row).UserData, cIndexEntry))

            SetHideButtonColor(Not isHidden)

            TheRecord.Paginate()
        Else
            MessageBox.Show("There is no document for this entry to hide.", "Cannot Perform Hide", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Aborts with a message when there is no Appeal or the selected entry's ID is not among its
    ''' AppealRecordEntries. Otherwise it deletes everything in that entry's first Documents
    ''' collection and clears the local document list. It returns True only in that case.
    ''' </summary>
    Private Function DeleteCurrentAppealRecordEntryDocumentsCollection() As Boolean
        Dim bAbortRemove As Boolean = False
        If Appeal Is Nothing OrElse Appeal.AppealRecordEntries.GetByAppealRecordEntryID(CurrentSelectedEntry.AppealRecordEntryID) Is Nothing Then
            bAbortRemove = True
        End If
        If bAbortRemove Then
            System.Windows.Forms.MessageBox.Show("Could not find the image collection for the current line item.  Action is aborted.", "Cannot Perform Action", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Return False
        End If

        Appeal.AppealRecordEntries.Item(CurrentSelectedEntry.AppealRecordEntryID).Documents(0).DeleteAll()
        CurrentSelectedEntry.Documents.Clear()
        Return True
    End Function

    ''' <summary>
    ''' Uses the same lookup check as the whole-document delete. It resolves the DocumentID of the
    ''' page on display, deletes that document (passing True) from the appeal entry's first
    ''' Documents collection, and then removes the page number from the local entry.
    ''' </summary>
    Private Function DeletePage() As Boolean
        Dim bAbortRemove As Boolean = False
        If Appeal Is Nothing OrElse Appeal.AppealRecordEntries.GetByAppealRecordEntryID(CurrentSelectedEntry.AppealRecordEntryID) Is Nothing Then
            bAbortRemove = True
        End If
        If bAbortRemove Then
            System.Windows.Forms.MessageBox.Show("Could not find the image collection for the current line item.  Action is aborted.", "Cannot Perform Action", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Return False
        End If

        Appeal.AppealRecordEntries.Item(CurrentSelectedEntry.AppealRecordEntryID).Documents(0).GetByDocumentID(CurrentSelectedEntry.Documents.GetByPageNumber(Me.CurrentSelectedEntryPageNumber).DocumentID).Delete(True)
        CurrentSelectedEntry.Documents.RemovePageNumber(Me.CurrentSelectedEntryPageNumber)
    End Function

    ''' <summary>
    ''' Each call flips _showUI and passes it to ScanObject. The ScanUI tool shows text while the
    ''' scanner interface is on and only its image while it is off.
    ''' </summary>
    Private Sub ShowUI()
        _showUI = Not _showUI
        ScanObject.ShowUI = _showUI
        If _showUI Then
            utmView.Tools("ScanUI").SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        Else
            utmView.Tools("ScanUI").SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars
        End If
    End Sub

    ''' <summary>
    ''' Adds the current source document to NewEntry, marks it used and advances to the next source
    ''' document.
    ''' </summary>
    Private Sub AddDocumentToNewEntry()
        NewEntry.Documents.AddAnItem(MainDocuments.Item(CurrentDocumentIndex), True)
        MainDocuments.Item(CurrentDocumentIndex).Used = True
        Me.CurrentDocumentIndex += 1
    End Sub

    ''' <summary>
    ''' Only Document-type entries accept documents. For a header entry, Exit Sub returns before the
    ''' index is advanced. When no entry is selected, the index still advances without adding
    ''' anything.
    ''' </summary>
    Private Sub AddDocumentToSelectedEntry()
        If Not CurrentSelectedEntry Is Nothing Then
            If CurrentSelectedEntry.EntryType = cIndexEntry.enumRecordEntryType.Document Then
                CurrentSelectedEntry.AddDocument(MainDocuments.Item(CurrentDocumentIndex))
                MainDocuments.Item(CurrentDocumentIndex).Used = True
            Else
                System.Windows.Forms.MessageBox.Show("The entry that is selected is a header type entry.  Please choose another entry.", "Incorrect Entry Type", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            TheRecord.Paginate()
        End If
        Me.CurrentDocumentIndex += 1
    End Sub

    Private Sub RemoveDocumentFromEntry()
        If Not CurrentSelectedEntry Is Nothing Then
            ' Every MainDocuments item with the removed page's DocumentID is marked unused, so it
            ' can be assigned again.
            Dim docID As Integer = CurrentSelectedEntry.Documents.GetByPageNumber(Me.CurrentSelectedEntryPageNumber).DocumentID

            For i As Integer = 0 To MainDocuments.Count - 1
                If MainDocuments.Item(i).DocumentID = docID Then MainDocuments.Item(i).Used = False
            Next
            CurrentSelectedEntry.RemovePageNumber(Me.CurrentSelectedEntryPageNumber)
            ' If the removed page was the last one, the view steps back one page. For example,
            ' removing page 2 of 2 leaves a count of 1, which is below 2, so page 1 is shown.
            If CurrentSelectedEntry.Documents.Count < Me.CurrentSelectedEntryPageNumber Then
                Me.CurrentSelectedEntryPageNumber = Me.CurrentSelectedEntryPageNumber - 1
            Else
                Me.CurrentSelectedEntryPageNumber = Me.CurrentSelectedEntryPageNumber
            End If

            TheRecord.Paginate()
        End If
    End Sub

    Private Sub ToggleView()
        If ViewMode = enumViewMode.Document Then
            ViewMode = enumViewMode.Entry
        Else
            ViewMode = enumViewMode.Document
        End If
        SetVisibilityOfToolsutmView()
    End Sub

    ''' <summary>
    ''' IndexDown and IndexUp are visible only in Entry mode, while MoveFront and MoveEnd are
    ''' visible in both modes.
    ''' </summary>
    Private Sub SetVisibilityOfToolsutmView()
        If ViewMode = enumViewMode.Entry Then
            utmView.Tools("IndexDown").SharedProps.Visible = True
            utmView.Tools("IndexUp").SharedProps.Visible = True
            utmView.Tools("MoveFront").SharedProps.Visible = True
            utmView.Tools("MoveEnd").SharedProps.Visible = True
        Else
            utmView.Tools("IndexDown").SharedProps.Visible = False
            utmView.Tools("IndexUp").SharedProps.Visible = False
            utmView.Tools("MoveFront").SharedProps.Visible = True
            utmView.Tools("MoveEnd").SharedProps.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Flags the current source document as ignored, refreshes the status text and moves on to the
    ''' next document.
    ''' </summary>
    Private Sub IgnoreDocument()
        MainDocuments.Item(CurrentDocumentIndex).Ignore = True
        SetStatusLabelText()
        Me.CurrentDocumentIndex += 1
    End Sub

    Private Sub MoveDocumentTowardFrontOfEntry()
        ' The new page number returned by MovePageForward is written to the backing field, not the
        ' property. The status and position labels are therefore refreshed here directly, and
        ' PDF-capable entries are re-rendered.
        _CurrentSelectedEntryPageNumber = CurrentSelectedEntry.Documents.MovePageForward(CurrentSelectedEntryPageNumber)
        SetStatusLabelText()
        SetPositionLabelText()
        If CurrentCanBePDF() Then
            HandlePDFDocuments(CurrentSelectedEntry.Documents)
        End If
    End Sub
    Private Sub MoveDocumentTowardEndOfEntry()
        ' Mirrors the forward move, using MovePageBack.
        _CurrentSelectedEntryPageNumber = CurrentSelectedEntry.Documents.MovePageBack(CurrentSelectedEntryPageNumber)
        SetStatusLabelText()
        SetPositionLabelText()
        If CurrentCanBePDF() Then
            HandlePDFDocuments(CurrentSelectedEntry.Documents)
        End If
    End Sub

    ''' <summary>
    ''' In Document mode this advances the source document index. In Entry mode, a PDF-capable entry
    ''' with an open browser pages forward inside the browser and leaves the page number unchanged.
    ''' Otherwise the page number rises until it reaches the document count and then stops.
    ''' </summary>
    Private Sub MoveUp()
        If ViewMode = enumViewMode.Document Then
            Me.CurrentDocumentIndex += 1
        Else
            If Not CurrentSelectedEntry Is Nothing Then

                If CurrentCanBePDF() AndAlso Not _pdfBrowser Is Nothing Then
                    _pdfBrowser.NextPage()
                    Exit Sub
                End If

                If Me.CurrentSelectedEntryPageNumber < CurrentSelectedEntry.Documents.Count Then
                    Me.CurrentSelectedEntryPageNumber = Me.CurrentSelectedEntryPageNumber + 1
                Else
                    'Do nothing
                End If
            End If
        End If
    End Sub

    Private Function CurrentCanBePDF() As Boolean
        Return CanBePDF(CurrentSelectedEntry)
    End Function

    ''' <summary>
    ''' True only when every document's extension passes IsGoodExtensionForAppealRecord. An entry
    ''' with no documents gives True, because All holds over an empty set. The entry itself must not
    ''' be Nothing.
    ''' </summary>
    Private Function CanBePDF(ByVal entry As cIndexEntry) As Boolean
        Return entry.Documents.All(Function(x) IsGoodExtensionForAppealRecord(x.DocumentRecord_DocumentExtension))
    End Function

    ''' <summary>
    ''' Mirrors MoveUp. It steps back through the source documents, or through the PDF browser or
    ''' the entry's pages, and stops at page 1.
    ''' </summary>
    Private Sub MoveDown()
        If ViewMode = enumViewMode.Document Then
            Me.CurrentDocumentIndex -= 1
        Else
            If Not CurrentSelectedEntry Is Nothing Then
                If CurrentCanBePDF() AndAlso Not _pdfBrowser Is Nothing Then
                    _pdfBrowser.PreviousPage()
                    Exit Sub
                End If
                If Me.CurrentSelectedEntryPageNumber > 1 Then
                    Me.CurrentSelectedEntryPageNumber = Me.CurrentSelectedEntryPageNumber - 1
                Else
                    'Do nothing
                End If
            End If
        End If
    End Sub


End Class
