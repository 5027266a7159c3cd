' Drives three parts of the scan-batch form: endorsement stamping of viewer images around the
' viewer's despeckle and deskew events, a prefix autocomplete list for the docket-code text box,
' and a cut/paste menu that moves case-docket document rows within the grid fg. The viewer
' handlers look up the matching document in ScanBatch, queue it on ImprintDocuments, start
' StampImageAsync and then call FinishAsyncImprint. Key and focus events on _docketTextBox2 fill,
' show, navigate and close listBoxAutoComplete. EnableCheckDocketCode is turned off when a
' suggestion is accepted and turned back on at LostFocus. For cut/paste, CutRows fills
' CutPasteObject, the menu's Opening handler picks visible items from it, PasteRows moves the rows
' and documents, and DisposeCutPasetObject unhooks and clears the object so the next menu offers
' Cut again.
Imports FENRIZA.Court
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.Business
Imports System.ComponentModel


Partial Public Class frmScanBatch
    Inherits FENRIZA.DradaNo.FENRIZAForm

    ''' <summary>
    ''' Runs after the viewer has processed an image, and only for batches that imprint or have a
    ''' stamp-only queue type. It acts on documents that are not yet stamped, or that lack normal
    ''' endorsements while global ones exist; the processed image is saved as TIFF into
    ''' ImageToImprint and stamped with False as the second argument. The lookup assumes
    ''' sender.SourceTableID is a key of ScanBatch.CaseDockets and that Documents(0) holds the
    ''' document.
    ''' </summary>
    Private Sub _viewer_ImageDespeckled_Deskewed(sender As cDocument, img As Drarivan.ImagXpressSdk.ImageX, e As EventArgs) Handles _viewer.ImageDespeckled_Deskewed
        If sender IsNot Nothing AndAlso ScanBatch IsNot Nothing Then
            If ScanBatch.ImprintImage OrElse ScanBatch.StampOnlyQueueTypeID > 0 Then
                ' The grid's current row is captured before stamping so it can be reselected
                ' afterwards; -1 means the grid was unavailable.
                Dim rowNDX As Integer = -1
                If fg IsNot Nothing AndAlso Not fg.IsDisposed AndAlso Not fg.Disposing Then
                    rowNDX = fg.Row
                End If
                Dim document As cDocument = Nothing
                document = ScanBatch.CaseDockets.Item(sender.SourceTableID).Documents(0).GetByDocumentID(sender.ID)
                Dim NormalEndorsements As List(Of cEndorsement) = Globals.NormalEndorsements
                If document IsNot Nothing AndAlso _
                  ((NormalEndorsements IsNot Nothing AndAlso NormalEndorsements.Count > 0 AndAlso Not document.HasNormalDocumentEndorsements) OrElse Not document.ImageStamped) Then
                    If sender IsNot Nothing Then
                        ImprintDocuments.Enqueue(document)
                        Dim mem As New IO.MemoryStream
                        img.SaveStream(mem, Drarivan.ImagXpressSdk.ImageXFormat.Tiff)
                        document.ImageToImprint = mem
                        ' ParentDocuments.Count(1) supplies the page count passed as text to the
                        ' stamp; with no parent collection the count stays 1.
                        Dim numPages As Integer = 1
                        If document.ParentDocuments IsNot Nothing Then
                            numPages = document.ParentDocuments.Count(1)
                        End If
                        ' Endorsements are refreshed and, when still empty, loaded straight from
                        ' tblDocumentEndorsement by document ID so the stamp has endorsement rows
                        ' to work with.
                        document.DocumentEndorsements.Refresh()
                        If document.DocumentEndorsements.Count() = 0 Then
                            document.DocumentEndorsements.Load("SELECT * FROM tblDocumentEndorsement WITH(NOLOCK) WHERE DocumentID = " & document.ID.ToString())
                        End If
                        ' FileDate is formatted as MM/dd/yyyy hh:mm tt, a 12-hour clock with an
                        ' AM/PM marker.
                        document.StampImageAsync(numPages.ToString(), False, document.FileDate.ToString("MM/dd/yyyy hh:mm tt"))
                        document = Nothing
                    End If
                    ' FinishAsyncImprint runs for every document that passed the check, right
                    ' after stamping starts.
                    FinishAsyncImprint()
                    ' Setting Row to -1 first makes the reassignment a real change, so the grid's
                    ' row-change handling runs again for the same row; index 0 and the -1 default
                    ' skip this.
                    If rowNDX > 0 Then
                        fg.Row = -1
                        fg.Row = rowNDX
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Counterpart of the handler above, run before the viewer processes the image. It acts on
    ''' documents already stamped or already carrying normal endorsements, stamps from the
    ''' document's existing ImageStream with True as the second argument, then reloads the result
    ''' into the viewer.
    ''' </summary>
    Private Sub _viewer_BeforeImageDespeckled_Deskewed(sender As cDocument, e As EventArgs) Handles _viewer.BeforeImageDespeckled_Deskewed
        If sender IsNot Nothing AndAlso ScanBatch IsNot Nothing Then
            If ScanBatch.ImprintImage OrElse ScanBatch.StampOnlyQueueTypeID > 0 Then
                Dim rowNDX As Integer = -1
                If fg IsNot Nothing AndAlso Not fg.IsDisposed AndAlso Not fg.Disposing Then
                    rowNDX = fg.Row
                End If
                Dim document As cDocument = Nothing
                document = ScanBatch.CaseDockets.Item(sender.SourceTableID).Documents(0).GetByDocumentID(sender.ID)
                Dim NormalEndorsements As List(Of cEndorsement) = Globals.NormalEndorsements
                If document IsNot Nothing AndAlso _
                  ((NormalEndorsements IsNot Nothing AndAlso NormalEndorsements.Count > 0 AndAlso document.HasNormalDocumentEndorsements) OrElse document.ImageStamped) Then
                    If sender IsNot Nothing Then
                        ImprintDocuments.Enqueue(document)
                        document.ImageToImprint = document.ImageStream
                        Dim numPages As Integer = 1
                        If document.ParentDocuments IsNot Nothing Then
                            numPages = document.ParentDocuments.Count(1)
                        End If
                        document.DocumentEndorsements.Refresh()
                        If document.DocumentEndorsements.Count() = 0 Then
                            document.DocumentEndorsements.Load("SELECT * FROM tblDocumentEndorsement WITH(NOLOCK) WHERE DocumentID = " & document.ID.ToString())
                        End If
                        document.StampImageAsync(numPages.ToString(), True, document.FileDate.ToString("MM/dd/yyyy hh:mm tt"))
                    End If
                    FinishAsyncImprint()
                    If document IsNot Nothing Then
                        ' After stamping, ImageStream is written to a uniquely named temp file and
                        ' loaded back through Image.FromFile; the cast requires ImageStream to be
                        ' a MemoryStream, otherwise it throws InvalidCastException.
                        Dim sFile As String = IO.Path.Combine(IO.Path.GetTempPath, IO.Path.GetRandomFileName())
                        System.IO.File.WriteAllBytes(sFile, CType(document.ImageStream, System.IO.MemoryStream).ToArray())
                        ' The Using block disposes the Image after SetThisImage returns, which
                        ' releases the lock Image.FromFile keeps on the temp file so the delete
                        ' below can succeed.
                        Using img As Image = Image.FromFile(sFile)
                            _viewer.SetThisImage(img)
                        End Using
                        ' A failed delete is ignored, leaving the temp file behind rather than
                        ' interrupting the viewer.
                        Try
                            System.IO.File.Delete(sFile)
                        Catch
                        End Try
                    End If
                    If rowNDX > 0 Then
                        fg.Row = -1
                        fg.Row = rowNDX
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the form's CurrentDocument in step with whichever document the viewer shows after a
    ''' page change.
    ''' </summary>
    Private Sub _viewer_PageNumberChanged(sender As Object, e As System.EventArgs) Handles _viewer.PageNumberChanged
        CurrentDocument = Viewer.CurrentDocument
    End Sub

    ''' <summary>
    ''' Any key pressed while the list has focus sends focus back to the text box, so typing
    ''' continues there.
    ''' </summary>
    Protected Sub listBoxAutoComplete_KeyDown(sender As Object, e As KeyEventArgs) Handles listBoxAutoComplete.KeyDown
        _docketTextBox2.Focus()
    End Sub

    ''' <summary>
    ''' Double-click accepts the one selected suggestion into the text box and closes the list.
    ''' </summary>
    Protected Sub listBoxAutoComplete_DoubleClick(sender As Object, e As EventArgs) Handles listBoxAutoComplete.DoubleClick
        If listBoxAutoComplete.SelectedItems.Count = 1 Then
            _docketTextBox2.Text = CType(listBoxAutoComplete.SelectedItem, FENRIZAListBoxItem).Text
            listBoxAutoComplete.Hide()
            _docketTextBox2.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Each selection change, including arrow-key moves made from the text box, copies the chosen
    ''' code into the text box at once; focus is returned to the text box either way.
    ''' </summary>
    Protected Sub listBoxAutoComplete_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listBoxAutoComplete.SelectedIndexChanged
        If listBoxAutoComplete.SelectedIndex >= 0 Then
            _docketTextBox2.Text = CType(listBoxAutoComplete.SelectedItem, FENRIZAListBoxItem).Text
        End If
        _docketTextBox2.Focus()
    End Sub

    ''' <summary>
    ''' Rebuilds the suggestion list from _docketGroupDockets, or from Globals.DocketCodes when that
    ''' is Nothing, keeping codes that start with the text case-insensitively. Returns True only
    ''' when at least one suggestion was added; empty or null text leaves the list cleared and
    ''' returns False. Example: text "mo" matches codes "MOT" and "Mod" but not "AMO".
    ''' </summary>
    Private Function PopulateListBoxAutoComplete(ByVal text As String) As Boolean
        listBoxAutoComplete.Items.Clear()
        If Not String.IsNullOrEmpty(text) Then
            Dim cds As cDocketCodes = Nothing
            If _docketGroupDockets IsNot Nothing Then
                cds = _docketGroupDockets
            Else
                cds = Globals.DocketCodes
            End If
            Dim items As New List(Of FENRIZAListBoxItem)

            For Each docketItem In cds
                If docketItem.DocketCode.ToLower.StartsWith(text.ToLower) Then
                    items.Add(New FENRIZAListBoxItem(docketItem.DocketCode, docketItem.DocketCode))
                End If

            Next

            ' Suggestions are ordered with String.CompareTo, a culture-aware comparison, and a
            ' code appearing twice in the source appears twice in the list.
            items.Sort(Function(p1, p2) p1.Text.CompareTo(p2.Text))


            If items.Count > 0 Then
                For Each item As FENRIZAListBoxItem In items
                    listBoxAutoComplete.Items.Add(item)
                Next
                With listBoxAutoComplete
                    ' Text and Value both carry the docket code.
                    .DisplayMember = "Text"
                    .ValueMember = "Value"
                End With
            End If
        End If

        Return (listBoxAutoComplete.Items.Count > 0)

    End Function

    Private Sub _docketTextBox2_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles _docketTextBox2.MouseDown
        listBoxAutoComplete.Hide()
    End Sub

    ''' <summary>
    ''' Closing the list on focus loss also turns EnableCheckDocketCode back on, undoing the False
    ''' set when a suggestion is accepted by Tab, Enter or Space.
    ''' </summary>
    Private Sub _docketTextBox2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _docketTextBox2.LostFocus
        listBoxAutoComplete.Hide()

        _docketTextBox2.EnableCheckDocketCode = True
    End Sub

    ''' <summary>
    ''' Re-filters on key release, when the text box already holds the new character. Up and Down
    ''' are skipped because KeyDown uses them to move through the list; Delete and Backspace
    ''' re-filter on the shortened text.
    ''' </summary>
    Private Sub _docketTextBox2_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles _docketTextBox2.KeyUp
        If Not e.KeyCode = Keys.Up AndAlso Not e.KeyCode = Keys.Down Then
            If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back Then
                _typed = _docketTextBox2.Text
                If PopulateListBoxAutoComplete(_typed) Then
                    Dim x As New Point(_cellX, _cellY)
                    listBoxAutoComplete.Location = x
                    listBoxAutoComplete.BringToFront()
                    listBoxAutoComplete.Show()
                Else
                    listBoxAutoComplete.Hide()
                End If
            ElseIf (e.KeyValue >= Asc("0") AndAlso
                  (e.KeyValue < Asc(":") OrElse e.KeyValue > Asc("@")) AndAlso
                  (e.KeyValue < Asc("[") OrElse e.KeyValue > Asc("`")) AndAlso
                  e.KeyValue <= Asc("z")) OrElse
           (e.KeyData = Keys.NumPad0 _
          OrElse e.KeyData = Keys.NumPad1 _
          OrElse e.KeyData = Keys.NumPad2 _
          OrElse e.KeyData = Keys.NumPad3 _
          OrElse e.KeyData = Keys.NumPad4 _
          OrElse e.KeyData = Keys.NumPad5 _
          OrElse e.KeyData = Keys.NumPad6 _
          OrElse e.KeyData = Keys.NumPad7 _
          OrElse e.KeyData = Keys.NumPad8 _
          OrElse e.KeyData = Keys.NumPad9) Then

                ' Accepted keys are those whose key values fall in '0'–'9', 'A'–'Z' or 'a'–'z',
                ' plus NumPad0 to NumPad9 by key data. The list opens at _cellX, _cellY when
                ' PopulateListBoxAutoComplete finds matches and hides otherwise.
                _typed = _docketTextBox2.Text
                If PopulateListBoxAutoComplete(_typed) Then
                    Dim x As New Point(_cellX, _cellY)
                    listBoxAutoComplete.Location = x
                    listBoxAutoComplete.BringToFront()
                    listBoxAutoComplete.Show()
                Else
                    listBoxAutoComplete.Hide()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tab is caught here because Windows Forms normally uses it for focus movement before KeyDown
    ''' is raised; with the list open and an item selected it copies that item, sets
    ''' EnableCheckDocketCode to False and hides the list.
    ''' </summary>
    Private Sub DocketTextBox2_PreviewKeyDown(ByVal sender As Object, _
                         ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) _
              Handles _docketTextBox2.PreviewKeyDown
        If listBoxAutoComplete.Visible Then
            If e.KeyCode = Keys.Tab Then
                If listBoxAutoComplete.SelectedIndex >= 0 Then
                    _docketTextBox2.Text = CType(listBoxAutoComplete.SelectedItem, FENRIZAListBoxItem).Text
                    _docketTextBox2.EnableCheckDocketCode = False
                    listBoxAutoComplete.Hide()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Up and Down move the selection by one within bounds while the list is shown, and mark the
    ''' key handled so the caret does not move. Example: with three items, Down from -1 selects 0
    ''' and Down at 2 stays at 2; Up at 0 stays at 0.
    ''' </summary>
    Private Sub DocketTextBox_KeyDown(ByVal sender As Object, _
                         ByVal e As System.Windows.Forms.KeyEventArgs) _
              Handles _docketTextBox2.KeyDown
        If e.KeyCode = Keys.Up Then
            If listBoxAutoComplete.Visible Then
                If listBoxAutoComplete.SelectedIndex > 0 Then
                    listBoxAutoComplete.SelectedIndex -= 1

                End If
                e.Handled = True
                Exit Sub
            End If
        ElseIf e.KeyCode = Keys.Down Then
            If listBoxAutoComplete.Visible Then
                If listBoxAutoComplete.SelectedIndex < listBoxAutoComplete.Items.Count - 1 Then
                    listBoxAutoComplete.SelectedIndex += 1

                End If
                e.Handled = True
                Exit Sub
            End If
        ElseIf Not (e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back) Then
            ' Keys outside the letter and digit ranges, such as Enter, Tab or Space, close an open
            ' list. Enter, Tab and Space first accept the selected suggestion and are marked
            ' handled so they are not typed into the box.
            If (e.KeyValue < Asc("0") OrElse
                          (e.KeyValue >= Asc(":") AndAlso e.KeyValue <= Asc("@")) OrElse
                          (e.KeyValue >= Asc("[") AndAlso e.KeyValue <= Asc("`")) OrElse
                          e.KeyValue > Asc("z")) Then
                If listBoxAutoComplete.Visible Then
                    If e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Tab OrElse e.KeyCode = Keys.Space Then
                        If listBoxAutoComplete.SelectedIndex >= 0 Then
                            _docketTextBox2.Text = CType(listBoxAutoComplete.SelectedItem, FENRIZAListBoxItem).Text
                            e.Handled = True
                        End If
                    End If
                    _docketTextBox2.EnableCheckDocketCode = False
                    listBoxAutoComplete.Hide()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' With nothing cut, the menu offers only Cut. Once rows are cut it offers Cancel plus Insert
    ''' and/or Append, with labels taken from CutPasteObject, and plain Paste only when neither
    ''' Insert nor Append applies.
    ''' </summary>
    Private Sub cmsCutPaste_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmsCutPaste.Opening
        If CutPasteObject Is Nothing Then
            CutToolStripMenuItem.Visible = True
            PasteToolStripMenuItem.Visible = False
            CancelToolStripMenuItem.Visible = False
            AppendToolStripMenuItem.Visible = False
            InsertToolStripMenuItem.Visible = False
        Else
            CutToolStripMenuItem.Visible = False
            CancelToolStripMenuItem.Visible = True
            If CutPasteObject.ShowInsert Then
                PasteToolStripMenuItem.Visible = False
                InsertToolStripMenuItem.Visible = True
                InsertToolStripMenuItem.Text = CutPasteObject.InsertText
            Else
                InsertToolStripMenuItem.Visible = False
            End If
            If CutPasteObject.ShowAppend Then
                PasteToolStripMenuItem.Visible = False
                AppendToolStripMenuItem.Visible = True
                AppendToolStripMenuItem.Text = CutPasteObject.AppendText
            Else
                AppendToolStripMenuItem.Visible = False
            End If
            If Not CutPasteObject.ShowInsert AndAlso Not CutPasteObject.ShowAppend Then
                PasteToolStripMenuItem.Visible = True
            End If
        End If

    End Sub

    Private Sub CutToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles CutToolStripMenuItem.Click
        CutRows()
    End Sub

    ''' <summary>
    ''' Paste, Insert and Append share this handler; PasteRows tells them apart by the sender's
    ''' Name, and the cut state is cleared afterwards even when the paste stops early with a
    ''' message.
    ''' </summary>
    Private Sub PasteToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles PasteToolStripMenuItem.Click, InsertToolStripMenuItem.Click, AppendToolStripMenuItem.Click
        'this encapsulates the code to paste, unset the cutpaste object, and get rid of the insert row
        PasteRows(TryCast(sender, ToolStripMenuItem))
        DisposeCutPasetObject()
    End Sub

    ''' <summary>
    ''' The menu opens on right-click only in the case-docket view for users allowed EditDockets,
    ''' and then only when nothing is cut or the click hits the insert row; it is placed 20 pixels
    ''' below the click.
    ''' </summary>
    Private Sub fg_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles fg.MouseClick
        If e.Button = MouseButtons.Right Then
            If CurrentQueueType IsNot Nothing AndAlso CurrentQueueType.ViewStyle = cScanBatchQueueType.eViewStyle.CaseDockets AndAlso CurrentQueueType.CanAllowAnyOf("EditDockets") Then
                If CutPasteObject Is Nothing OrElse fg.HitTest(e.X, e.Y).Row = insertRowIndex Then
                    Dim pt As New Point(e.X, e.Y + 20)
                    cmsCutPaste.Show(Me.PointToScreen(pt))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves every cut row to the spot chosen by the clicked item, then updates document ownership
    ''' and the grid's cached objects. Column 12 of a row holds its cCaseDocket and UserData holds
    ''' its cDocument. Any lookup failure before the move loop shows a message and exits with no row
    ''' moved; the Finally block still unfreezes painting.
    ''' </summary>
    Private Sub PasteRows(ByVal clickedButton As ToolStripMenuItem)
        Try
            fg.SuspendLayout()
            FreezePainting(fg, True)
            ' The insert placeholder row is removed first, and only when its index is a real
            ' non-fixed row, so the moves below work on data rows.
            If insertRowIndex >= fg.Rows.Fixed AndAlso insertRowIndex < fg.Rows.Count Then
                fg.Rows.Remove(insertRowIndex)
                insertRowIndex = -1
            End If


            Dim modifier As Integer = 0
            Dim rowNDX As Integer = 0
            'first insert the surrogate where we are inserting too.
            Select Case clickedButton.Name
                Case AppendToolStripMenuItem.Name
                    rowNDX = CutPasteObject.BetweenRowLowerIndex
                    modifier = 1
                Case InsertToolStripMenuItem.Name
                    rowNDX = CutPasteObject.BetweenRowHigherIndex
                    modifier = 0
                Case PasteToolStripMenuItem.Name
                    If CutPasteObject.BetweenRowLowerIndex > -1 Then
                        rowNDX = CutPasteObject.BetweenRowLowerIndex
                        modifier = 1
                    Else
                        rowNDX = CutPasteObject.BetweenRowHigherIndex
                        modifier = 0
                    End If
            End Select
            Dim CopyToRow As C1.Win.C1FlexGrid.Row = fg.Rows(rowNDX)
            If CopyToRow Is Nothing Then
                MessageBox.Show("Could not find the destination row", "Cannot Paste", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim CopyToCaseDocket As cCaseDocket = CopyToRow.Item(12)
            Dim CopyToDocument As cDocument = CopyToRow.UserData
            ' Grid-held objects are swapped for the live instances in ScanBatch, so the move works
            ' on the batch's own objects.
            If CopyToCaseDocket IsNot Nothing AndAlso ScanBatch.CaseDockets.Contains(CopyToCaseDocket.ID) Then
                CopyToCaseDocket = ScanBatch.CaseDockets.GetByCaseDocketID(CopyToCaseDocket.ID)
                If CopyToDocument IsNot Nothing AndAlso CopyToCaseDocket.Documents(0).Contains(CopyToDocument.ID) Then
                    CopyToDocument = CopyToCaseDocket.Documents(0).GetByID(CopyToDocument.ID)
                Else
                    MessageBox.Show("Could not find the destination document", "Cannot Paste", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            Else
                MessageBox.Show("Could not find the destination casedocket", "Cannot Paste", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim cutPasteItems As New List(Of CutPasteItem)
            'create the list of data for the casedocket and document we are cutpasting.
            Dim sourceDoc As cDocument = Nothing
            Dim sourceRowNdx As Integer = -1
            Dim sourceCD As cCaseDocket = Nothing
            Dim sourceRow As C1.Win.C1FlexGrid.Row = Nothing
            'NOW for each one that is selected go grab the row (which contains the CD and Doc you need)
            For Each cutRow As C1.Win.C1FlexGrid.Row In CutPasteObject.RowsThatHaveBeenCut
                sourceRowNdx = cutRow.Index
                sourceRow = cutRow
                If sourceRow IsNot Nothing Then
                    sourceDoc = CType(cutRow.UserData, cDocument)
                    sourceCD = fg.Rows(sourceRowNdx).Item(12)
                    If sourceCD IsNot Nothing AndAlso ScanBatch.CaseDockets.Contains(sourceCD.ID) Then
                        sourceCD = ScanBatch.CaseDockets(sourceCD.ID)
                        If sourceDoc IsNot Nothing AndAlso sourceCD.Documents(0).Contains(sourceDoc.ID) Then
                            sourceDoc = sourceCD.Documents(0).GetByDocumentID(sourceDoc.ID)
                            'add the data to the list
                            cutPasteItems.Add(New CutPasteItem(CopyToRow, CopyToCaseDocket, CopyToDocument, sourceRow, sourceCD, sourceDoc, modifier))
                        Else
                            MessageBox.Show("Could not find source document", "Cannot Paste", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If
                    Else
                        MessageBox.Show("Could not find source casedocket", "Cannot Paste", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If
            Next
            'now we really start cut pasting move stuff around.
            Dim item As CutPasteItem = Nothing
            Dim appendMod As Integer = 0
            Dim cutNdx As Integer = 0
            Dim moveNdx As Integer = 0
            ' Items are processed from last cut to first. Insert lowers appendMod by one for each
            ' item after the first processed, and moveNdx subtracts one when the cut row sits
            ' above the target, because removing it shifts the target up. Example: Append after
            ' row 10 with cut row 4 moves to 10+1+0-1 = 10, just after the old row 10, now at 9;
            ' Insert before row 10 with cut row 12 moves to 10, pushing the target to 11.
            For ndx As Integer = cutPasteItems.Count - 1 To 0 Step -1
                'item is the cutpaste object
                item = cutPasteItems(ndx)

                If clickedButton.Name = InsertToolStripMenuItem.Name AndAlso ndx < cutPasteItems.Count - 1 Then
                    appendMod -= 1
                End If

                If item.CutRow.Index < item.ToRow.Index Then
                    moveNdx = -1
                Else
                    moveNdx = 0
                End If

                fg.Rows.Move(item.CutRow.Index, _
                    item.ToRow.Index + item.Modifier + appendMod + moveNdx)
                ' CutRow.Index is read after Move, so cutNdx is the row's new position, where its
                ' case docket and document references are replaced with the destination ones.
                cutNdx = item.CutRow.Index
                item.MoveDocument(appendMod)
                fg.Rows(cutNdx).Item(12) = item.ToCD
                fg.Rows(cutNdx).UserData = item.CutDoc
            Next
            Dim cd As cCaseDocket = Nothing
            Dim doc As cDocument = Nothing
            ' Every row with a known case docket is re-pointed at the current ScanBatch objects; a
            ' missing document shows a message, but the loop continues. Insert rows are refreshed
            ' for the destination case docket and for sourceCD, which still holds the case docket
            ' of the last cut row resolved.
            For Each row As C1.Win.C1FlexGrid.Row In CType(fg.Rows, IEnumerable)
                cd = row.Item(12)
                doc = row.UserData
                If cd IsNot Nothing AndAlso ScanBatch.CaseDockets.Contains(cd.ID) Then
                    cd = ScanBatch.CaseDockets(cd.ID)
                    row.Item(12) = cd
                    If doc IsNot Nothing AndAlso cd.Documents(0).Contains(doc.ID) Then
                        row.UserData = cd.Documents(0).GetByDocumentID(doc.ID)
                    Else
                        MessageBox.Show("Could not find document")
                    End If
                    If cd.CaseDocketID = CopyToCaseDocket.CaseDocketID OrElse (sourceCD IsNot Nothing AndAlso cd.CaseDocketID = sourceCD.CaseDocketID) Then
                        RefreshInsertRow(row)
                    End If
                End If
            Next
            cd = Nothing
            doc = Nothing
            sourceDoc = Nothing
            sourceCD = Nothing
            sourceRow = Nothing
            CopyToRow = Nothing
            'this better get called or debug will crash frequently...
            CopyToCaseDocket = Nothing
            CopyToDocument = Nothing
            ' Each CutPasteItem is disposed once the moves are finished.
            For Each itm As CutPasteItem In cutPasteItems
                itm.Dispose()
            Next
            cutPasteItems.Clear()

        Finally
            FreezePainting(fg, False)
            fg.ResumeLayout()
        End Try
    End Sub

    ''' <summary>
    ''' Starts a fresh cut: every selected non-fixed row is recorded in ascending index order, which
    ''' is the order PasteRows walks backwards.
    ''' </summary>
    Private Sub CutRows()
        CreateCutPasteObject()
        For ndx As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
            If fg.Rows(ndx).Selected Then
                CutPasteObject.RowsThatHaveBeenCut.Add(fg.Rows(ndx))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Cancel drops the insert row and the cut state without moving anything.
    ''' </summary>
    Private Sub CancelToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles CancelToolStripMenuItem.Click
        If insertRowIndex > -1 Then
            fg.Rows.Remove(insertRowIndex)
            insertRowIndex = -1
        End If
        DisposeCutPasetObject()
    End Sub

    ''' <summary>
    ''' The InsertRow event is wired here and unwired in DisposeCutPasetObject, so the two must stay
    ''' paired.
    ''' </summary>
    Private Sub CreateCutPasteObject()
        CutPasteObject = New CutPasetRows
        AddHandler CutPasteObject.InsertRow, AddressOf InsertRowForCutPaste
    End Sub

    ''' <summary>
    ''' Removes any leftover insert row, unhooks the handler before disposing, and sets
    ''' CutPasteObject to Nothing so the next menu offers Cut again. It assumes CutPasteObject is
    ''' set.
    ''' </summary>
    Private Sub DisposeCutPasetObject()
        If insertRowIndex > -1 Then
            fg.Rows.Remove(insertRowIndex)
            insertRowIndex = -1
        End If
        RemoveHandler CutPasteObject.InsertRow, AddressOf InsertRowForCutPaste
        CutPasteObject.Dispose()
        CutPasteObject = Nothing
    End Sub

End Class
