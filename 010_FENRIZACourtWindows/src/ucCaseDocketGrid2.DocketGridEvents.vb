' Handles the events of the docket grid fgDockets. Edits in the grid become changes that are saved
' to the active Business.cCaseDocket, and the companion grid fgNewDocket is kept in step with it.
' An edit runs through StartEdit, which picks the editor for the column, then SetupEditor, which
' places the caret, then AfterEdit, which validates the value, writes it to the docket, saves and
' refreshes the row. BeforeSelChange saves the outgoing docket before the selection moves, and
' RowColChange then tells the parent control and listeners about the new selection. The flags
' mbLoading, _SuspendSaving and mbStartEditing are shared across these handlers and keep them
' quiet during reloads and edits. The key and mouse handlers route shortcuts, move focus between
' the two grids and raise context-menu requests, and the two helper functions at the end map a
' docket's VOR state to an icon and a cell style.
Imports C1.Win.C1FlexGrid

Partial Public Class ucCaseDocketGrid2
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

#Region " Controls "
#End Region 'Controls

#Region " Class Members "

    'PERFECT -this was added to save the current row so that we can set the row properly when editing
    'this fixes the problem in the ChangeEdit of the grid
    ' this is to catch when the docket code box is attempting to finish edit.

#End Region 'Class Members

#Region " Events "
#End Region 'Events

#Region "C1FLexGrid Events"

    ''' <summary>
    ''' Commits the value of a finished cell edit to the active case docket, choosing the commit
    ''' rule by column.
    ''' </summary>
    Private Sub fgDockets_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgDockets.AfterEdit
        '//This is to handle the auto complete box showing up
        If _isMouseOver AndAlso e.Col = eColumnNameFGCol.DocketText AndAlso listBoxAutoComplete.Visible AndAlso _docketFinishEdit = False Then
            ' If the mouse is over the grid and the auto-complete list is still open on the docket
            ' text column, the edit is cancelled and the row is remembered, so the list can finish
            ' its own selection before the value is committed.
            _currentRowBeingEdited = Me.fgDockets.Row
            e.Cancel = True
            Exit Sub
        End If


        Try
            ' Any exit from here, and the Return and Exit Sub below, skip the reset of
            ' mbStartEditing at the end, so that flag keeps its value on those paths.
            If mbLoading Then Exit Sub


            ' Guards against a header row or a row past the end; GetActiveCaseDocket is only
            ' called once Row points at a data row.
            If Me.fgDockets.Row < Me.fgDockets.Rows.Fixed Or Me.fgDockets.Row >= Me.fgDockets.Rows.Count Then
                Return
            End If

            Dim objCaseDocket As Business.cCaseDocket = GetActiveCaseDocket()

            Select Case e.Col
                Case FENRIZALib.Conversion.CIntFromObj(eColumnNameFGCol.DocketText)
                    ' Once the docket text box reports its edit as finished, the cell is forced
                    ' back to the stored DocketText and nothing is saved or refreshed here.
                    If Me.DocketTextBox.FinishedEdit Then
                        e.Cancel = True
                        Me.fgDockets.Rows.Item(Me.fgDockets.Row).Item(eColumnNameFGCol.DocketText) = objCaseDocket.DocketText
                        Exit Sub
                    Else
                        'PERFECT add cancel if they delete docket text from an entry.
                        If objCaseDocket.DocketText <> String.Empty AndAlso Me.DocketTextBox.Text = String.Empty Then
                            'verify in the docket delete prompt 
                            Dim docketDelete As DialogResult = MessageBox.Show("Are you sure you want to delete the docket text from this entry?", "Confirm Delete Docket Text", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                            ' Answering No restores the stored text into the editor, so the lines
                            ' below write the old text back instead of clearing it.
                            If docketDelete = DialogResult.No Then
                                Me.DocketTextBox.Text = objCaseDocket.DocketText
                            End If
                        End If

                        'and set the info
                        Me.fgDockets.Rows.Item(Me.fgDockets.Row).Item(eColumnNameFGCol.DocketText) = Me.DocketTextBox.Text

                        ' if it's not set to 0 then this has a docket code from the entry box.
                        If Me.DocketTextBox.DocketCodeID <> 0 Then
                            ' A DocketCodeID of 0 from the text box means no code was chosen, so
                            ' the docket keeps its existing code.
                            objCaseDocket.DocketCodeID = Me.DocketTextBox.DocketCodeID
                        End If
                        objCaseDocket.DocketText = Me.DocketTextBox.Text

                        ' check for the docket prompt
                        CheckToShowDocketPromptForDocketCodeId(objCaseDocket.DocketCodeID)

                        ' Save happens only after the code, the text and the prompt check, so all
                        ' three land in one save. AutoSizeRow then grows the row to fit wrapped
                        ' text.
                        objCaseDocket.Save()
                        Me.fgDockets.AutoSizeRow(e.Row)
                    End If

                ' The docket date is checked against the database's current date-time, not the
                ' local clock. A value later than that is reverted to the stored date, and an
                ' empty value falls back to the stored date, or to now when the stored date is
                ' also empty.
                Case FENRIZALib.Conversion.CIntFromObj(eColumnNameIndex.DocketDate)
                    Dim CurrentDocketDate As DateTime = DataLayer.DataBase.GetCurrentDateTime()
                    ' remove ability to add future dates.

                    If Me._DateBoxEditor.Value > CurrentDocketDate Then
                        ' For example, with the database time at 10:00 on a given day, an entry
                        ' for the next day is later than that time, so the editor and the cell
                        ' revert to the docket's previous DocketDate.
                        MessageBox.Show("Future dates may not be entered." & Environment.NewLine & "Date reverted to previous date of " & objCaseDocket.DocketDate.ToShortDateString & ".", "Future Date Entered", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Me._DateBoxEditor.Value = objCaseDocket.DocketDate
                        Me.fgDockets.Rows.Item(e.Row).Item(eColumnNameFGCol.DocketDate) = objCaseDocket.DocketDate
                    ElseIf Me._DateBoxEditor.Value = Nothing AndAlso objCaseDocket.DocketDate = Nothing Then
                        MessageBox.Show("The date entered and the previous date entered are both invalid, they will now be reset to the current date (" & CurrentDocketDate.ToShortDateString & ").", "Invalid Date Entered", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Me._DateBoxEditor.Value = CurrentDocketDate
                        Me.fgDockets.Rows.Item(e.Row).Item(eColumnNameFGCol.DocketDate) = CurrentDocketDate
                    ElseIf Me._DateBoxEditor.Value = Nothing Then
                        MessageBox.Show("The date entered is invalid, it will now be reset to the previous date (" & objCaseDocket.DocketDate.ToShortDateString & ").", "Invalid Date Entered", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Me._DateBoxEditor.Value = objCaseDocket.DocketDate
                        Me.fgDockets.Rows.Item(e.Row).Item(eColumnNameFGCol.DocketDate) = objCaseDocket.DocketDate
                    End If

                    ' The editor holds either the accepted value or the reverted one at this
                    ' point, so this assignment applies the final outcome of the checks above.
                    objCaseDocket.DocketDate = Me._DateBoxEditor.Value

                    ' we need to update the sequence when the Entered Date changes.
                    Me.LoadCaseDocketsIntoGrid(Nothing, True, Nothing)
                    ' The reload rebuilds the rows in their new sequence order, so the edited
                    ' docket is selected again by object rather than by its old row index.
                    SelectfgDocketsRowByCaseDocket(objCaseDocket)

                Case FENRIZALib.Conversion.CIntFromObj(eColumnNameIndex.FiledByUser)
                    ' The cell value is read back through Convert.ToString, which yields an empty
                    ' string for Nothing. The normalised value is then written back to the cell
                    ' before saving.
                    objCaseDocket.FiledBy = Convert.ToString(Me.fgDockets.Rows.Item(e.Row).Item(e.Col))
                    Me.fgDockets.Rows.Item(e.Row).Item(e.Col) = objCaseDocket.FiledBy
                    objCaseDocket.Save()
            End Select
            ' Redraws the edited row from its docket after every column case. The early Exit Sub
            ' paths above skip this.
            Me.RefreshRow(e.Row, False)
        Catch error_Exception As Exception
            ' The message carries the grid's current row number along with the original exception.
            ShowError(New ApplicationException("Error Updating Case Docket Row " & Me.fgDockets.Row & ": " & error_Exception.Message, error_Exception), "")
        End Try

        mbStartEditing = False
    End Sub

    Private Sub fgDockets_AfterScroll(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgDockets.AfterScroll
        ' Copies the scroll position to the new-docket grid so the two grids stay aligned while
        ' the user scrolls.
        Me.fgNewDocket.ScrollPosition = Me.fgDockets.ScrollPosition
    End Sub

    Private Sub fgDockets_AfterSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgDockets.AfterSelChange
    End Sub

    ''' <summary>
    ''' Saves the outgoing docket before the selection moves, so its pending changes are not applied
    ''' to the wrong row.
    ''' </summary>
    Private Sub fgDockets_BeforeSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgDockets.BeforeSelChange

        ' wrong docket/amend is being saved
        Try
            If mbLoading OrElse _SuspendSaving Then
                Exit Sub
            End If

            ' The row checks here and the empty-docket test below make the handler do nothing on
            ' header or out-of-range rows and on blank dockets.
            If Me.fgDockets.Row < Me.fgDockets.Rows.Fixed Or Me.fgDockets.Row - Me.fgDockets.Rows.Fixed > Me.fgDockets.Rows.Count - 1 Then
                Exit Sub
            End If

            Dim objCaseDocket As Business.cCaseDocket = Me.GetActiveCaseDocket

            If objCaseDocket Is Nothing Then Exit Sub

            ' When the range being left starts at row 1 and its docket has neither a code nor
            ' text, the move is allowed without saving an empty docket.
            If e.OldRange.r1 = 1 Then
                If objCaseDocket.DocketCodeID = 0 AndAlso objCaseDocket.DocketText = "" Then
                    Exit Sub
                End If
            End If

            ' When the global AutoDocketing setting is on, this handler does no saving of its own.
            If Not CourtGlobal.Globals.AutoDocketing Then objCaseDocket.Save()
        Catch error_Exception As Exception
            ShowError(error_Exception, "")
        End Try
    End Sub

    ''' <summary>
    ''' Runs on each change in the editor and measures the editor text, wrapped to the column's
    ''' displayed width, against the current row height.
    ''' </summary>
    Private Sub fgDockets_ChangeEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgDockets.ChangeEdit
        Try
            ' Painting is frozen while measuring. The outer Finally always unfreezes it, even when
            ' measuring throws.
            FreezePainting(Me.fgDockets, True)
            Using g As System.Drawing.Graphics = Me.fgDockets.CreateGraphics()
                Try

                Finally
                    Dim stringFormat As New System.Drawing.StringFormat

                    ' The measurement uses 2 pixels less than the column's displayed width, and 4
                    ' pixels of padding are added to the measured height.
                    Dim maxWidth As Integer = Me.fgDockets.Cols(Me.fgDockets.Col).WidthDisplay - 2
                    Dim editText As String = Me.fgDockets.Editor.Text
                    Dim editTextSize As SizeF = g.MeasureString(editText, Me.fgDockets.Font, maxWidth, stringFormat)
                    Dim currentRow As Row = Me.fgDockets.Rows(Me.fgDockets.Row)
                    Dim currentHeight As Single = editTextSize.Height + 4
                    Dim rowHeight As Single = currentRow.HeightDisplay

                End Try
            End Using
        Catch error_Exception As Exception
            ShowError(error_Exception, "")
        Finally
            FreezePainting(Me.fgDockets, False)
        End Try
    End Sub

    Private Sub fgDockets_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgDockets.DoubleClick
        ' The control's DoubleClick is raised only when in-grid editing is disabled and the click
        ' hit a data row, so double-clicking a header does nothing.
        If Me.fgDockets.AllowEditing = False AndAlso fgDockets.HitTest().Row >= Me.fgDockets.Rows.Fixed Then
            RaiseEvent DoubleClick(fgDockets, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Key handling runs in order, one branch per press: the start-edit key is swallowed first,
    ''' then the lookup key, then navigation and the other shortcuts. KeyData includes modifiers, so
    ''' plain Up and Down do not match their Ctrl combinations.
    ''' </summary>
    Public Sub fgDockets_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles fgDockets.KeyDown
        Dim key As Keys = e.KeyData

        If key = CourtKeys.StartEdit Then
            ' suppress the key press
            e.SuppressKeyPress = True
            Exit Sub
        End If

        If key = CourtKeys.DoLookup Then
            ' show the docket lookup from this window.
            ShowDocketLookup(Me.fgDockets)
            Exit Sub
        End If

        If key = Keys.Up OrElse key = Keys.Prior Then
            ' Moving up from the top data row while new entries are allowed clears the selection
            ' here and puts focus on the last row of the new-docket grid.
            If Me.fgDockets.Row <= Me.fgDockets.Rows.Fixed AndAlso Me.AllowAddNew Then
                'Leave Docket Grid
                Me.fgDockets.Row = -1
                Me.fgNewDocket.Focus()
                Me.fgNewDocket.Row = Me.fgNewDocket.Rows.Count - 1
                e.Handled = True
            'This is for frmMain
            ElseIf TypeOf (sender) Is frmMain AndAlso Me.fgDockets.Row > Me.fgDockets.Rows.Fixed Then
                Me.fgDockets.Row -= 1
                e.Handled = True
            End If

        ElseIf key = Keys.Down OrElse key = Keys.Next Then
            'This is for frmMain
            If TypeOf (sender) Is frmMain AndAlso Me.fgDockets.Row + 1 < Me.fgDockets.Rows.Count Then
                ' Moves down only while a next row exists, so the last row stays selected.
                Me.fgDockets.Row += 1
                e.Handled = True
            End If

        ElseIf key = CourtKeys.ViewAudit Then
            ' show audit
            Me.ShowActiveCellAudit()

        ElseIf key = CourtKeys.FieldInfo Then
            ' show the info popup screen
            Me.ShowActiveCellFieldInfo()

        ElseIf key = (Keys.Up Or Keys.Control) Then
            ' CTRL + UP increases the docket sequence
            IncreaseSelectedDocketSequence()
            e.Handled = True

        ElseIf key = (Keys.Down Or Keys.Control) Then
            'CTRL + DOWN decreases the docket sequence
            DecreaseSelectedDocketSequence()
            e.Handled = True

        ElseIf key = Keys.Home Then
            ' Home jumps to row 1 of the new-docket grid when adding is allowed, clearing this
            ' grid's selection first.
            If Me.AllowAddNew Then
                'Leave Docket Grid
                Me.fgDockets.Row = -1
                Me.fgNewDocket.Focus()
                Me.fgNewDocket.Row = 1
                e.Handled = True
            End If

            ' added the ability to find
        ElseIf key = CourtKeys.DocketFind Then
            ' The find keys are passed up only when the parent is a ucCaseDocketGridControl;
            ' otherwise the key is ignored.
            If (TypeOf Me.ParentControl Is ucCaseDocketGridControl) Then
                Me.ParentControl.FocusOnFind()
            End If
            Exit Sub

        ElseIf key = CourtKeys.DocketFindNext Then
            If (TypeOf Me.ParentControl Is ucCaseDocketGridControl) Then
                Me.ParentControl.Find()
            End If
            Exit Sub

        ElseIf key = CourtKeys.DocketHighlight Then
            ToggleActiveHighlight()
            Exit Sub

        ElseIf key = CourtKeys.SetCurrentDate Then
            ' set the current date for the highlighted docket
            If [ReadOnly] Then Exit Sub
            Dim objCase As Business.cCaseDocket
            objCase = GetActiveCaseDocket()
            ' Converting the database time to a short date string and back removes the time part,
            ' so 14:35 on a day becomes midnight of that same day.
            objCase.DocketDate = FENRIZALib.Conversion.CDateFromObj(CourtGlobal.Globals.Database.GetCurrentDateTime.ToShortDateString)

            ' If the active docket is the add-new row's docket, its date is also shown in row 1 of
            ' the new-docket grid.
            If Me._AddNewRow Is objCase Then
                Me.fgNewDocket.Rows.Item(1).Item(eColumnNameFGCol.DocketDate) = objCase.DocketDate
            End If

        ElseIf key = CourtKeys.RefreshScreen Then
            ' reload the grid
            Me.Bind(Nothing, Nothing, True, Nothing)
            ' mbLoading is cleared after the rebind so the edit and selection handlers respond
            ' again.
            Me.mbLoading = False

        ElseIf key = CourtKeys.DeleteRow OrElse key = CourtKeys.DeleteRowForce Then
            DeleteCurrentDocketRow(True)

        ElseIf key = (Keys.F10 Or Keys.Shift) Then
            Dim cd As Business.cCaseDocket
            cd = Me.GetActiveCaseDocket
            ' Shift+F10 asks for the context menu at the top-left corner of the active cell,
            ' converted to screen coordinates.
            RaiseEvent ContextMenuRequested(sender, New FENRIZA.DradaNo.Events.ContextMenuRequestedEventArgs(cd, Me.fgDockets.PointToScreen(New Point(Me.fgDockets.GetCellRect(Me.fgDockets.Row, Me.fgDockets.Col).X, Me.fgDockets.GetCellRect(Me.fgDockets.Row, Me.fgDockets.Col).Y))))
        End If
    End Sub

    ''' <summary>
    ''' Handles keys while an editor is open, so the find and highlight shortcuts also work during
    ''' an edit.
    ''' </summary>
    Private Sub fgDockets_KeyDownEdit(ByVal sender As Object, ByVal e As KeyEditEventArgs) Handles fgDockets.KeyDownEdit
        Dim tb As CourtControls.DocketEntryTextBox = Me.DocketTextBox
        Dim key As Keys = e.KeyData

        ' added the ability to find
        If key = CourtKeys.DocketFind Then
            If (TypeOf Me.ParentControl Is ucCaseDocketGridControl) Then
                Me.ParentControl.FocusOnFind()
            End If
            Exit Sub

        ElseIf key = CourtKeys.DocketHighlight Then
            ToggleActiveHighlight()
            Exit Sub

        ElseIf key = CourtKeys.DocketFindNext Then
            If (TypeOf Me.ParentControl Is ucCaseDocketGridControl) Then
                Me.ParentControl.Find()
            End If
            Exit Sub

        ElseIf key = Keys.Tab Then
            ' set the dont trigger key down to true so that keydown event wont fire 
            _dontTriggerKeyDown = True

            ' On the docket text column, Tab is consumed and the text box checks the typed docket
            ' code. On other columns Tab only sets the flag above.
            If e.Col = eColumnNameFGCol.DocketText Then
                'only if column is docket text
                'set handled to true
                e.Handled = True
                Me.DocketTextBox.CheckDocketCode(e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The tooltip text starts empty and is set on every move, so leaving the docket code column
    ''' clears the tooltip.
    ''' </summary>
    Private Sub fgDockets_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles fgDockets.MouseMove
        ' make the docketing column show tooltips for the docket codes.  

        If CBool(Me.fgDockets.IsDisposed) Then
            Exit Sub
        End If

        Dim strToolTip As String = ""

        If Me.fgDockets.MouseCol = eColumnNameFGCol.DocketCode Then
            Dim lngRowID As Integer = Me.fgDockets.MouseRow
            ' Only data rows are looked up, using the row's bound DataSource as its docket.
            If lngRowID >= Me.fgDockets.Rows.Fixed AndAlso lngRowID < Me.fgDockets.Rows.Count Then
                Dim cd As Business.cCaseDocket = CType(Me.fgDockets.Rows(lngRowID).DataSource, Business.cCaseDocket)
                If cd IsNot Nothing Then
                    strToolTip = "Docket Code: " & cd.DocketCodeObject.DocketCode
                End If
            End If
        End If

        Me.ttpToolTip1.SetToolTip(Me.fgDockets, strToolTip)
    End Sub

    Private Sub fgDockets_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles fgDockets.MouseUp
        If CBool(Me.fgDockets.IsDisposed) Then
            Exit Sub
        End If

        ' A right-click on a data row requests the context menu at the click point, for the
        ' currently active docket.
        If Me.fgDockets.Row >= Me.fgDockets.Rows.Fixed Then

            If e.Button = MouseButtons.Right Then
                RaiseEvent ContextMenuRequested(Me, New FENRIZA.DradaNo.Events.ContextMenuRequestedEventArgs(Me.GetActiveCaseDocket, Me.fgDockets.PointToScreen(e.Location)))

            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks dockets that have a case note with a gold triangle in the top-left corner of the
    ''' docket text cell.
    ''' </summary>
    Private Sub fgDockets_OwnerDrawCell(ByVal sender As Object, ByVal e As OwnerDrawCellEventArgs) Handles fgDockets.OwnerDrawCell

        'check to see if we are drawing a case docket cell.
        'add the note indicator for this docket.
        If e.Col = eColumnNameFGCol.DocketText Then
            If Me._CaseDockets IsNot Nothing AndAlso Me._CaseDockets.ParentCase IsNot Nothing Then
                ' Here the docket comes from the row's UserData and needs a loaded case collection
                ' with a parent case.
                Dim docket As Business.cCaseDocket = CType(fgDockets.Rows(e.Row).UserData, Business.cCaseDocket)
                If docket IsNot Nothing Then
                    If docket.CaseNotes.GetNote(docket.CaseDocketID) IsNot Nothing Then
                        ' The cell is drawn first so the triangle is painted on top. Its corners
                        ' are (x, y+16), (x, y) and (x+16, y), a 16-pixel right triangle.
                        e.DrawCell()
                        Dim p As Point = New Point(e.Bounds.Left, e.Bounds.Y)
                        Dim points() As Point = New Point() {New Point(p.X, p.Y + 16), p, New Point(p.X + 16, p.Y)}

                        ' Fill polygon to screen.
                        e.Graphics.FillPolygon(Brushes.Gold, points)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reacts when the current cell moves by updating the parent's selected docket, refreshing the
    ''' row and raising SelectedCaseDocketChanged.
    ''' </summary>
    Private Sub fgDockets_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgDockets.RowColChange

        Try
            If Me.CaseDockets Is Nothing Then Exit Sub
            ' verify that the form is being shut down or disposed
            If CBool(Me.fgDockets.IsDisposed) OrElse CBool(Me.fgDockets.Disposing) Then Exit Sub

            ' An out-of-range row, such as the -1 set when focus leaves for the new-docket grid,
            ' re-selects its single entry row when that grid has two rows.
            If Me.fgDockets.Row < 0 Or Me.fgDockets.Row - Me.fgDockets.Rows.Fixed > Me.fgDockets.Rows.Count - 1 Then
                'Check If at Beyond Fixed Rows
                If Me.fgNewDocket.Visible AndAlso Me.fgNewDocket.Rows.Count = 2 Then
                    'Just to make sure
                    Me.fgNewDocket.Row = -1
                    ' Setting -1 before 1 forces a real row change, so the new-docket grid's own
                    ' handlers run even if it was already on row 1.
                    Me.fgNewDocket.Row = 1
                End If
                Exit Sub
            End If

            If mbLoading Then Exit Sub

            ' Clears the new-docket grid's selection so that only one grid shows a selected row.
            Me.fgNewDocket.Row = -1
            Dim docket As Business.cCaseDocket
            If Not ParentControl Is Nothing Then
                docket = Me.GetActiveCaseDocket()
                ParentControl.DocketSelection = docket
            End If

            'refresh row
            Me.RefreshRow(Me.fgDockets.Row, False)
            RaiseEvent SelectedCaseDocketChanged(fgDockets, EventArgs.Empty)

        Catch error_Exception As Exception
            ShowError(error_Exception, "")
        End Try
    End Sub

    Private Sub fgDockets_SetupEditor(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgDockets.SetupEditor
        ' When docket text editing is restricted, the part of the text given by
        ' ParseDocketTextLength is protected through MinPosition.
        If e.Col = eColumnNameFGCol.DocketText AndAlso GetActiveCaseDocket() IsNot Nothing Then
            Me.DocketTextBox.Focus()
            If CourtGlobal.Globals.Settings.AllowEditDocketText = False Then
                'set the docket text box
                Dim cd As Business.cCaseDocket = GetActiveCaseDocket()
                Dim lngLength As Integer = cd.ParseDocketTextLength()
                If lngLength > 0 Then
                    ' For example, with a protected length of 12, text of 30 characters puts the
                    ' caret at index 11, while text of 10 characters puts it at the end.
                    If cd.DocketText.Length > lngLength Then
                        Me.DocketTextBox.SelectionStart = lngLength - 1
                    Else
                        'otherwise just set the cursor at the end of the docket text. 
                        Me.DocketTextBox.SelectionStart = Me.DocketTextBox.Text.Length
                    End If
                    'refresh the min position
                    Me.DocketTextBox.MinPosition = lngLength
                End If
                cd = Nothing
            End If
        End If
    End Sub

    Private Sub fgDockets_StartEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgDockets.StartEdit
        ' A read-only control cancels every edit before any editor is chosen.
        If [ReadOnly] Then
            e.Cancel = True
            Exit Sub
        End If

        Try
            Select Case e.Col
                ' The docket text and date columns swap in their own editors; all other columns
                ' keep the grid's default editor.
                Case FENRIZALib.Conversion.CIntFromObj(eColumnNameFGCol.DocketText)
                    mbStartEditing = True
                    Me.fgDockets.Editor = Me.DocketTextBox
                    ' The docket text box's variables are cleared before each docket text edit.
                    Me.DocketTextBox.StartEditClearVariables()


                Case FENRIZALib.Conversion.CIntFromObj(eColumnNameIndex.DocketDate)
                    'only set the edit control for this
                    mbStartEditing = True
                    Me.fgDockets.Editor = Me._DateBoxEditor

            End Select

        Catch error_Exception As Exception
            ShowError(error_Exception, "")
        End Try
    End Sub
#End Region

#Region " Class Functions "

    ''' <summary>
    ''' Returns the VOR icon for a docket that requires VOR, and Nothing when there is no docket or
    ''' VOR is not required.
    ''' </summary>
    Private Function fgDocuments_VORImage(ByVal docket As Business.cCaseDocket) As Image
        If docket Is Nothing Then Return Nothing

        If docket.VORRequired Then
            Select Case docket.VORStatus
                Case Business.eVORStatus.VORSUBMITTED
                    Return My.Resources.VOR_Submitted_16
                ' Served and all other statuses both return the plain VOR icon; only a submitted
                ' status gets the submitted icon.
                Case Business.eVORStatus.VORSERVED
                    Return My.Resources.VOR
                Case Else
                    Return My.Resources.VOR
            End Select
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' Picks the grid style by VOR status. The named styles must already exist in fgDockets.Styles,
    ''' and dockets without a VOR requirement get the Normal style.
    ''' </summary>
    Private Function fgDocuments_VORCellStyle(ByVal docket As Business.cCaseDocket) As CellStyle
        If docket Is Nothing Then Return Nothing

        If docket.VORRequired Then

            Select Case docket.VORStatus
                Case Business.eVORStatus.VORSUBMITTED
                    Return Me.fgDockets.Styles("VORRequested")
                Case Business.eVORStatus.VORSERVED
                    Return Me.fgDockets.Styles("VORComplete")
                Case Else
                    Return Me.fgDockets.Styles("VORRequired")
            End Select
        End If
        Return Me.fgDockets.Styles("Normal")
    End Function
#End Region 'Class Functions


End Class
