' Handles the appeal record editor's toolbar actions and the viewer's status and position
' captions. Record toolbar keys dispatch to entry edits, saving, renumbering and Word document
' generation, and each recognised key ends with a document count refresh. View commands go to the
' PDF browser when the current item can be shown as PDF; otherwise they go to the image viewer,
' which also writes rotations back to the stored document image. Entry edits run through TheRecord
' and then repaint grid rows. The code maps grid row r to entry index r - 1, leaving one header
' row above the entries.
Imports FENRIZA.Court
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.DradaNo
Imports FENRIZA.Core.IO
Imports C1.Win.C1FlexGrid
Imports Infragistics.Win.UltraWinToolbars
Imports Drarivan.ImagXpressSdk
Imports System.IO
Imports FENRIZA.Utilities

Partial Public Class ucAppealRecord
    Inherits FENRIZAUserControl

#Region "Entry Point"

    ''' <summary>
    ''' Acts only in Document view mode, and only when a document index is set, so otherwise the
    ''' Status caption keeps its previous text.
    ''' </summary>
    Private Sub SetStatusLabelText()
        If CurrentDocumentIndex < 0 Then
            Exit Sub
        End If
        Select Case Me.ViewMode
            Case enumViewMode.Document
                Dim doc As cRecordDocument = MainDocuments(CurrentDocumentIndex)
                If Not doc Is Nothing Then
                    ' Used is tested first, so a document flagged both Used and Ignore shows
                    ' "Used".
                    If doc.Used Then
                        utmView.Tools("Status").SharedProps.Caption = "Used"
                    Else
                        If doc.Ignore Then
                            utmView.Tools("Status").SharedProps.Caption = "Ignore"
                        Else
                            utmView.Tools("Status").SharedProps.Caption = "Not Used"
                        End If
                    End If
                Else
                    ' An empty slot at the current index clears the caption rather than leaving
                    ' stale text.
                    utmView.Tools("Status").SharedProps.Caption = String.Empty
                End If
        End Select
    End Sub

    ''' <summary>
    ''' In Document mode the caption is the one-based index over the total, so index 2 of 5
    ''' documents reads "3 of 5". In Entry mode it is the current page number over the entry's
    ''' document count.
    ''' </summary>
    Private Sub SetPositionLabelText()
        Try
            ' The toolbar update is paired with EndUpdate in Finally, so repainting resumes even
            ' when building a caption throws.
            utmView.BeginUpdate()
            Select Case Me.ViewMode
                Case enumViewMode.Document
                    If Me.CurrentDocumentIndex < 0 Then
                        utmView.Tools("Position").SharedProps.Caption = String.Empty
                    Else
                        utmView.Tools("Position").SharedProps.Caption = String.Format("{0} of {1}", (CurrentDocumentIndex + 1).ToString, MainDocuments.Count.ToString)
                    End If
                Case enumViewMode.Entry
                    ' Only Entry mode makes the Position tool visible; Document mode changes its
                    ' caption but not its visibility.
                    utmView.Tools("Position").SharedProps.Visible = True
                    If Not CurrentSelectedEntry Is Nothing Then
                        ' The page number is shown as stored, unlike the document index, which is
                        ' shifted by one.
                        utmView.Tools("Position").SharedProps.Caption = String.Format("{0} of {1}", CurrentSelectedEntryPageNumber.ToString, CurrentSelectedEntry.Documents.Count)
                    Else
                        utmView.Tools("Position").SharedProps.Caption = String.Empty
                    End If
            End Select
        Catch ex As Exception
            ShowError(ex, "")
        Finally
            utmView.EndUpdate()
        End Try
    End Sub

    Private Sub utmRecord_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmRecord.ToolClick
        Try
            Me.Focus()
            Dim toolkey As String = e.Tool.Key
            Select Case toolkey
                Case "EntryUp"
                    MoveEntryUp()
                Case "EntryDown"
                    MoveEntryDown()
                Case "HideEntry"
                    HideEntry()
                Case "SplitEntry"
                    SplitEntry()
                Case "MergeEntry"
                    MergeEntryWithPreviousEntry()
                Case "Save"
                    SaveRecord()
                Case "Number"
                    ManualNumber()
                Case "RedoPages"
                    Repaginate()
                ' This key does nothing here but still reaches SetDocumentCount, unlike
                ' unrecognised keys.
                Case "AllCases"
                Case "Transcript"
                    MakeEntryTranscript()
                Case "Finalize"
                    ' Builds Word documents for the whole record; FinalizeSelection passes the
                    ' same arguments plus a list of chosen entry indexes.
                    Dim ag As New AppealGeneration(TheRecord, listCases, colCases, Appeal, _CreatingIndex)
                    ag.StartCreateWordDocs()
                Case "FinalizeSelection"
                    Me.FinalizeSelection()
                Case "DeleteEntry"
                    DeleteEntry()
                Case "InsertVolume"
                    InsertVolumeEntry()
                Case "InsertCaseNumber"
                    InsertCaseNumberEntry()
                Case "InsertTranscript"
                    InsertEntry(cIndexEntry.enumRecordEntryType.TranscriptDocket)
                Case "InsertNormal"
                    InsertEntry(cIndexEntry.enumRecordEntryType.Document)
                Case "ChangeStartVol"
                    ChangeStartingVolumeNumber()
                Case "ChangeStartPage"
                    ChangeStartingRecordPageNumber()
                Case "newsequence"
                    ManualNumber(True)
                Case "IncludeProgressDocket"
                    ToggleIncludeProgressDocket()
                ' Unrecognised keys leave before the document count is refreshed.
                Case Else
                    Exit Sub
            End Select
            ' Runs after every recognised tool so the count reflects inserts, deletes and type
            ' changes.
            SetDocumentCount()
        Catch ex As Exception
            ' Errors are shown to the user because this is an event handler with no caller to
            ' rethrow to.
            ShowError(ex, "")
        End Try
    End Sub

    Private Sub FinalizeSelection()
        'One based
        Dim menus As New List(Of Integer)
        ' Row 0 is the header and is skipped; each selected row r becomes index r - 1, so
        ' selecting rows 1 and 3 passes 0 and 2.
        For Each r As Row In Me.fgEntry.Rows
            If r.Index > 0 AndAlso r.Selected Then
                menus.Add(r.Index - 1)
            End If
        Next
        Dim ag As New AppealGeneration(TheRecord, listCases, colCases, Appeal, _CreatingIndex)
        ag.StartCreateWordDocs(menus)
    End Sub

    Private Sub SetZoom(ByVal psToolKey As String)
        Try
            ' The key is "zoom" followed by a percentage. For example, "zoom150" strips to 150,
            ' and VB's / operator gives the Double 1.5.
            Dim zoomLevel As Decimal = FENRIZALib.Conversion.CDecFromObj(FENRIZALib.Conversion.CIntFromObj(psToolKey.Replace("zoom", "")) / 100)
            If CurrentCanBePDF() AndAlso _pdfBrowser IsNot Nothing Then
                Me._pdfBrowser.Zoom(zoomLevel)
            Else
                ' Below 100% the image is first best-fitted, otherwise fitted to height and width,
                ' before the zoom factor below overrides the scale.
                If zoomLevel < 1 Then
                    Me.IXDoc.ZoomToFit(Drarivan.ImagXpressSdk.ZoomToFitType.BestFit)
                Else
                    Me.IXDoc.ZoomToFit(Drarivan.ImagXpressSdk.ZoomToFitType.FitHeightAndWidth)
                End If

                Me.IXDoc.AutoResize = AutoResizeType.CropImage
                ' The final scale is mZoomFactor times the level, so "zoom50" halves mZoomFactor;
                ' PerformLayout and Refresh make the change visible.
                IXDoc.ZoomFactor = mZoomFactor * CDbl(zoomLevel)
                IXDoc.PerformLayout()
                IXDoc.Refresh()
            End If

        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

    Private Sub PerformView(ByVal action As String)
        Dim processor As Processor

        ' When a PDF browser is showing the current item, every action is handled here and the
        ' image viewer is never touched.
        If CurrentCanBePDF() AndAlso _pdfBrowser IsNot Nothing Then
            Select Case action
                Case "fitheight"
                    _pdfBrowser.SetFit(PDFZoomToFitType.Height)
                Case "fitwidth"
                    _pdfBrowser.SetFit(PDFZoomToFitType.Width)
                Case "bestfit"
                    _pdfBrowser.SetFit(PDFZoomToFitType.Auto)
                Case "rotate90"
                    Me.RotatePDF(90)
                Case "rotate-90"
                    Me.RotatePDF(-90)
            End Select
            Return
        Else
            ' The image path needs a loaded image; without one no action is taken.
            If IXDoc.Image Is Nothing Then Exit Sub
        End If

        ' Processor works on the viewer's current image in place and is disposed by the Using
        ' block.
        processor = New Processor(Me.IX, Me.IXDoc.Image)
        Using processor
            Select Case action
                Case "rotate90"
                    ' The image path passes the opposite sign to Processor.Rotate from the sign
                    ' the PDF path passes to RotatePDF for the same action.
                    processor.Rotate(-90)
                    Using ms As New MemoryStream
                        ' The rotated image is written as PDF into memory and saved back to the
                        ' stored document so the rotation persists. An entry with
                        ' AppealRecordEntryID 0 is looked up through its list case's case docket;
                        ' any other ID goes through the appeal's record entries. Either way the
                        ' document is found by the DocumentID of the current page.
                        IXDoc.Image.SaveStream(ms, ImageXFormat.Pdf)
                        If Me.CurrentSelectedEntry.AppealRecordEntryID = 0 Then
                            GetListCase(CurrentSelectedEntry.CaseNumber).CaseDockets.GetByCaseDocketID(CurrentSelectedEntry.CaseDocketID).Documents(0).GetByDocumentID(CurrentSelectedEntry.Documents.GetByPageNumber(CurrentSelectedEntryPageNumber).DocumentID).SaveImage(ms, True, 0, True, "", True, True)
                        Else
                            Appeal.AppealRecordEntries(CurrentSelectedEntry.AppealRecordEntryID).Documents(0).GetByDocumentID(CurrentSelectedEntry.Documents.GetByPageNumber(CurrentSelectedEntryPageNumber).DocumentID).SaveImage(ms, True, 0, True, "", True, True)
                        End If
                    End Using
                Case "rotate-90"
                    processor.Rotate(90)
                    Using ms As New MemoryStream
                        IXDoc.Image.SaveStream(ms, ImageXFormat.Pdf)
                        If Me.CurrentSelectedEntry.AppealRecordEntryID = 0 Then
                            GetListCase(CurrentSelectedEntry.CaseNumber).CaseDockets.GetByCaseDocketID(CurrentSelectedEntry.CaseDocketID).Documents(0).GetByDocumentID(CurrentSelectedEntry.Documents.GetByPageNumber(CurrentSelectedEntryPageNumber).DocumentID).SaveImage(ms, True, 0, True, "", True, True)
                        Else
                            Appeal.AppealRecordEntries(CurrentSelectedEntry.AppealRecordEntryID).Documents(0).GetByDocumentID(CurrentSelectedEntry.Documents.GetByPageNumber(CurrentSelectedEntryPageNumber).DocumentID).SaveImage(ms, True, 0, True, "", True, True)
                        End If
                    End Using
                ' Fit actions reset AutoResize to CropImage, apply the fit, then re-layout and
                ' redraw, the same pattern SetZoom uses.
                Case "fitheight"
                    Me.IXDoc.AutoResize = AutoResizeType.CropImage
                    IXDoc.ZoomToFit(ZoomToFitType.FitHeightOnly)
                    IXDoc.PerformLayout()
                    IXDoc.Refresh()
                Case "fitwidth"
                    Me.IXDoc.AutoResize = AutoResizeType.CropImage
                    IXDoc.ZoomToFit(ZoomToFitType.Width)
                    IXDoc.PerformLayout()
                    IXDoc.Refresh()
                Case "bestfit"
                    IXDoc.AutoResize = AutoResizeType.CropImage
                    IXDoc.ZoomToFit(ZoomToFitType.BestFit)
                    IXDoc.PerformLayout()
                    IXDoc.Refresh()
            End Select

        End Using

    End Sub

    Private Sub RotatePDF(ByVal rotation As Integer)
        Dim doc As cRecordDocument

        ' Matches on the backing field for the current page; when no document of the entry has
        ' that page number nothing changes.
        doc = CurrentSelectedEntry.Documents.FirstOrDefault(Function(x) x.EntryPageNumber = _CurrentSelectedEntryPageNumber)
        If doc Is Nothing Then Exit Sub

        ' Rotation accumulates, so two +90 clicks leave a document 180 degrees from where it
        ' started.
        doc.Rotation += rotation

        ' All of the entry's documents are handed back to the PDF handling so the view is rebuilt
        ' with the new rotation.
        Me.HandlePDFDocuments(CurrentSelectedEntry.Documents)
    End Sub

#End Region

#Region "Delete"

    Private Sub ChangeStartingVolumeNumber()
        Dim volumeNumber As Integer = -1
        Dim gotValid As Boolean = False

        ' Re-prompts until the input parses as an integer above zero. Text or values of zero or
        ' less show a warning, and Cancel there leaves the starting volume unchanged.
        Do While gotValid = False
            If Integer.TryParse(Microsoft.VisualBasic.InputBox("Please enter starting volume number.", "New Volume Number", "1"), volumeNumber) = False Then
                gotValid = False
            ElseIf volumeNumber <= 0 Then
                gotValid = False
            Else
                gotValid = True
            End If
            If Not gotValid Then
                Dim msg As New Text.StringBuilder
                If MessageBox.Show("Please enter an integer > 0 or CANCEL to quit.", "Invalid Volume Number", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = System.Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        Loop
        If gotValid Then
            ' The loop only ends with a valid value or an early exit, so reaching here means the
            ' number is at least 1.
            TheRecord.StartingVolumneNumber = volumeNumber
        End If
    End Sub

    Private Sub ChangeStartingRecordPageNumber()
        Dim pageNumber As Integer = -1
        Dim gotValid As Boolean = False

        ' Same validation loop as the volume prompt: the value must be a positive integer, and
        ' Cancel on the warning leaves the starting page unchanged.
        Do While gotValid = False
            If Integer.TryParse(Microsoft.VisualBasic.InputBox("Please enter the starting page number for the record.", "New Starting Page Number", "1"), pageNumber) = False Then
                gotValid = False
            ElseIf pageNumber <= 0 Then
                gotValid = False
            Else
                gotValid = True
            End If
            If Not gotValid Then
                Dim msg As New Text.StringBuilder
                If MessageBox.Show("Please enter an integer > 0 or CANCEL to quit.", "Invalid Starting Page Number", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = System.Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        Loop
        If gotValid Then
            TheRecord.StartingRecordPageNumber = pageNumber
        End If
    End Sub

    Private Sub refreshGridIndex(ByVal startIndex As Integer)
        Dim ent As cIndexEntry = Nothing
        ' Each row from startIndex down to the last is redrawn from the entry held in its
        ' UserData.
        For i As Integer = startIndex To Me.fgEntry.Rows.Count - 1
            ent = TryCast(Me.fgEntry.Rows(i).UserData, cIndexEntry)
            RefreshRow(Me.fgEntry.Rows(i), ent)
        Next
    End Sub

    Private Sub InsertEntry(ByVal pentryType As cIndexEntry.enumRecordEntryType)
        If ((Me.fgEntry.IsDisposed) OrElse (Me.fgEntry.Disposing)) Then Exit Sub
        If Not Me.GoodEntryRow Then Exit Sub
        ' The new entry is stamped with the appeal, the time from DataLayer.DataBase and the
        ' current user, then saved before being added to the record.
        Dim ar As cAppealRecordEntry = Appeal.AppealRecordEntries.CreateNew
        ar.AppealID = Appeal.AppealID
        ar.CreateDate = DataLayer.DataBase.GetCurrentDateTime
        ar.CreateByUserID = CurrentUser.PartyID
        ar.EntryType = pentryType
        ar.Save()
        ' The entry is added at the selected entry's index. Grid rows are then repainted from row
        ' Index + 1, which under the header offset is the selected entry's own row onward. For
        ' example, a selected index of 4 repaints row 5 and below.
        TheRecord.AddEntry(CurrentSelectedEntry.Index, ar, pentryType, True)
        refreshGridIndex((CurrentSelectedEntry.Index + 1))
    End Sub

    Private Sub InsertCaseNumberEntry()
        If ((Me.fgEntry.IsDisposed) OrElse (Me.fgEntry.Disposing)) Then Exit Sub
        If Not Me.GoodEntryRow Then Exit Sub
        ' Case number entries repaint from row Index, one row higher than plain inserts do.
        TheRecord.AddCaseNumberEntry(CurrentSelectedEntry.Index)
        refreshGridIndex(CurrentSelectedEntry.Index)
    End Sub

    Private Sub InsertVolumeEntry()
        If ((Me.fgEntry.IsDisposed) OrElse (Me.fgEntry.Disposing)) Then Exit Sub
        If Not Me.GoodEntryRow Then Exit Sub
        TheRecord.AddVolumeEntry(CurrentSelectedEntry.Index)
        refreshGridIndex(CurrentSelectedEntry.Index)
    End Sub

    ''' <summary>
    ''' Shared guard for insert and delete: it returns False when the grid is disposed, when the
    ''' cursor is on the header, or when no entry is selected. In those last two cases it shows a
    ''' message worded for the operation.
    ''' </summary>
    Private Function GoodEntryRow(Optional ByVal delete As Boolean = False) As Boolean
        If ((Me.fgEntry.IsDisposed) OrElse (Me.fgEntry.Disposing)) Then
            Return False
        ElseIf Me.fgEntry.Row < Me.fgEntry.Rows.Fixed OrElse Me.CurrentSelectedEntry Is Nothing Then
            If delete Then
                MessageBox.Show("Please select an entry to delete.", "No Entry Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Entries cannot be inserted into empty records.", "No Index", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Return False
        ElseIf delete And Me.fgEntry.Row = Me.fgEntry.Rows.Fixed Then
            If Not CourtGlobal.Globals.Settings.AppealsMergeVolumes Then
                MessageBox.Show("The first volume entry may not be deleted.", "No Entry Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
        End If
        Return True
    End Function

    Private Sub DeleteEntry()
        Dim list As New List(Of cIndexEntry)
        Dim row As Row = Nothing
        ' Walks bottom-up and stops at Rows.Fixed + 1, so the first data row is never collected
        ' and entries are handled from the highest index down.
        For i As Integer = Me.fgEntry.Rows.Count - 1 To Me.fgEntry.Rows.Fixed + 1 Step -1
            row = Me.fgEntry.Rows(i)
            If row.Selected Then
                Dim ient As cIndexEntry = TryCast(row.UserData, cIndexEntry)
                If Not ient Is Nothing Then list.Add(ient)
            End If
        Next
        ' When more than one entry is selected, a single confirmation covers them all, and
        ' GoodEntryRow is never consulted. Entries tied to a case docket are hidden rather than
        ' deleted.
        If list.Count > 1 Then
            Dim sb As New System.Text.StringBuilder
            sb.AppendLine("Are you sure you want to delete " & list.Count.ToString & " entries?")
            sb.AppendLine("(Entries that are from a casedocket will be hidden.)")
            ' Any answer other than No proceeds.
            If MessageBox.Show(sb.ToString, "Confirm delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> System.Windows.Forms.DialogResult.No Then
                For j As Integer = 0 To list.Count - 1
                    If list(j).CaseDocketID <= 0 Then
                        TheRecord.DeleteItem(list(j).Index)
                    Else
                        list(j).Hide = True
                    End If
                Next
            End If
            Return
        End If
        ' With one or no collected rows, the cursor's entry is used instead of the selection,
        ' after the delete checks in GoodEntryRow.
        If Not Me.GoodEntryRow(True) Then Exit Sub
        If MessageBox.Show("Are you sure you want to delete this entry?", "Confirm delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> System.Windows.Forms.DialogResult.No Then
            If CurrentSelectedEntry.CaseDocketID <= 0 Then
                TheRecord.DeleteItem(CurrentSelectedEntry.Index)
            Else
                CurrentSelectedEntry.Hide = True
            End If
        End If
    End Sub

#End Region

    Private Sub ManualNumber(Optional ByVal promptForStartPage As Boolean = False)
        If CurrentSelectedEntry Is Nothing Then Exit Sub
        ' Toggles RenumberPages. Only when it is switched off and a prompt is asked for, as with
        ' the "newsequence" tool, is a manual start page collected.
        If CurrentSelectedEntry.RenumberPages Then
            CurrentSelectedEntry.RenumberPages = False
            If promptForStartPage Then
                Dim promptstart As String = String.Empty
                Dim intStartPage As Integer = 0
                Dim done As Boolean = False
                Dim gotGood As Boolean = False
                While Not done
                    ' Loops until a positive integer is entered; Cancel on the warning leaves the
                    ' entry without a manual start page.
                    If Integer.TryParse(InputBox("Start Page:", "Please Input Starting Page Number", ""), intStartPage) AndAlso (intStartPage > 0) Then
                        done = True
                        gotGood = True
                    Else
                        If MessageBox.Show("Please input an integer greater than zero OR press cancel", "Invalid Input", MessageBoxButtons.OKCancel, MessageBoxIcon.Error) = System.Windows.Forms.DialogResult.Cancel Then
                            Exit While
                        End If
                    End If
                End While
                If gotGood Then CurrentSelectedEntry.SetManualStartPage(intStartPage)
            End If
        Else
            CurrentSelectedEntry.RenumberPages = True
        End If
        ' The entry's grid row is its index plus one because of the header, and the whole record
        ' is repaginated afterwards.
        RefreshRow(Me.fgEntry.Rows(CurrentSelectedEntry.Index + 1), CurrentSelectedEntry)
        TheRecord.Paginate()
    End Sub

    Private Sub MakeEntryTranscript()
        If CurrentSelectedEntry Is Nothing Then Exit Sub
        Dim entry As cIndexEntry = CurrentSelectedEntry
        With entry
            ' A TranscriptDocket entry with documents becomes a Document entry that takes its
            ' CaseNumber as ItemCaseNumber and has no transcript pages. Entries of other types are
            ' left unchanged.
            If .EntryType = cIndexEntry.enumRecordEntryType.TranscriptDocket AndAlso .Documents.Count > 0 Then
                ' The entry is removed before its type changes and re-added afterwards, and
                ' pagination runs once the new position is set.
                TheRecord.RemoveEntry(.Index, False)
                .EntryType = cIndexEntry.enumRecordEntryType.Document
                .ItemCaseNumber = .CaseNumber
                .TranscriptPageCount = 0
                TheRecord.AddIndexEntry(entry, False, False)
                TheRecord.Paginate()
            ElseIf .EntryType = cIndexEntry.enumRecordEntryType.Document Then
                TheRecord.RemoveEntry(.Index, False)
                .EntryType = cIndexEntry.enumRecordEntryType.TranscriptDocket
                .ItemCaseNumber = ""
                ' A Document entry becomes a transcript whose page count equals its document
                ' count, so an entry with 12 documents gets TranscriptPageCount 12.
                .TranscriptPageCount = .Documents.Count
                TheRecord.AddIndexEntry(entry, False, False)
                TheRecord.Paginate()
            End If
        End With
    End Sub


End Class
