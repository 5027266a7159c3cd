' Builds the composite status icon for each docket row and runs the docket-code autocomplete list
' that floats over the two docket grids (fgDockets for existing rows, fgNewDocket for the entry
' row). Icons start from a base image chosen by the docket's icon kind, then get a redaction badge
' and an email badge appended to the right through AddExtraIcon. For autocomplete, BeforeEdit on
' either grid records where the list should appear, which row to resize and which grid is active.
' Key handlers on the docket text box then refill, show, navigate or accept entries from the list.
' The shared flags _isMouseOver and _docketFinishEdit coordinate focus and hide behaviour between
' the text box and the list.
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtConstants
Imports C1.Win.C1FlexGrid

Partial Public Class ucCaseDocketGrid2
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

#Region " fields "

#End Region

#Region " Private Methods "

    Private Function fgDocuments_ItemImage(ByVal docket As cCaseDocket) As Image
        If docket Is Nothing Then Return Nothing

        Dim result As Image = Nothing
        ' No icon is built once the grid is being torn down, so callers get Nothing exactly as for
        ' an unknown icon kind.
        If Me.fgDockets.Disposing OrElse Me.fgDockets.IsDisposed Then Return result

        ' Picks the base icon; any icon kind not listed leaves result as Nothing, which later also
        ' skips the redaction badge.
        Select Case docket.MyDocketIcon
            Case cCaseDocket.eIcon.coop_auto_docket
                result = My.Resources.Resources.autodocket_Coop_16
            Case cCaseDocket.eIcon.coop_document_auto_docket
                result = My.Resources.Resources.documentauto_Coop_16
            Case cCaseDocket.eIcon.coop_document_docket
                result = My.Resources.Resources.Document_Coop_16
            Case cCaseDocket.eIcon.coop_recorded_submitted_docket
                result = My.Resources.Resources.RecordedDocument_Submitted_16
            Case cCaseDocket.eIcon.coop_recorded_document_docket
                result = My.Resources.Resources.RecordedDocument_16
            Case cCaseDocket.eIcon.pending_final_docket
                result = My.Resources.Resources.pending_final_doc_16
            Case Else
                result = Nothing
        End Select
        ' Redaction badges are only considered when the setting is on and a base icon exists; a
        ' docket with no base icon never shows one.
        If CourtGlobal.Globals.Settings.ERecordRequiresRedaction = True AndAlso result IsNot Nothing Then
            Dim flag As Integer = 0

            'check the flag overrides
            If docket.RedactStatus = 2 Or _
                docket.RedactStatus = 1 Then
                ' A docket-level status of 1 or 2 wins outright, and the documents are not
                ' inspected.
                flag = docket.RedactStatus
            Else 'if there is no override then check the children
                Dim allCount As Integer = docket.DocumentCount

                ' Both queries read docket.Documents(0), while allCount comes from DocumentCount,
                ' so a badge needs every counted document to share one status.
                Dim allRequired As IEnumerable(Of cDocument) = (From x As cDocument In docket.Documents(0) Where x.RedactStatus = 1)

                Dim allRequiredAndSubmitted As IEnumerable(Of cDocument) = (From x As cDocument In docket.Documents(0) Where x.RedactStatus = 2)

                'apply the rules
                If allRequired IsNot Nothing AndAlso allRequired.Count > 0 AndAlso allRequired.Count = allCount Then
                    flag = 1
                ElseIf allRequiredAndSubmitted IsNot Nothing AndAlso allRequiredAndSubmitted.Count > 0 AndAlso allRequiredAndSubmitted.Count = allCount Then
                    flag = 2
                End If
            End If
            If flag <> 0 Then
                Dim imgRedact As Bitmap = Nothing
                'add the image of a redaction if there is one
                If flag = 1 Then
                    ' Flag 1 maps to the RedactedDocumentSubmitted image and flag 2 to
                    ' RedactedDocument.
                    imgRedact = My.Resources.Resources.RedactedDocumentSubmitted_16
                ElseIf flag = 2 Then
                    imgRedact = My.Resources.Resources.RedactedDocument_16
                End If
                'add the extra icon
                result = ucCaseDocketGrid2.AddExtraIcon(result, imgRedact)
            End If
        End If
        'now check for email
        Dim emailsList As List(Of cCaseEmail) = GetActiveCaseEmails(docket)
        If emailsList IsNot Nothing AndAlso emailsList.Count > 0 Then
            Dim imgEmail As Bitmap = Nothing
            ' Any unsent email, one whose SentDate is still Date.MinValue, shows the progress
            ' badge, even if other emails were sent. Only when none are pending does a sent email
            ' give the check badge.
            If emailsList.Any(Function(email) email.SentDate = Date.MinValue) Then
                imgEmail = My.Resources.Resources.Email_4_Progress
            ElseIf emailsList.Any(Function(email) email.SentDate > Date.MinValue) Then
                imgEmail = My.Resources.Resources.Email_4_Check
            End If
            If imgEmail IsNot Nothing Then
                result = ucCaseDocketGrid2.AddExtraIcon(result, imgEmail)
            End If
        End If

        Return result

    End Function

    ''' <summary>
    ''' Requires pActiveDocket.ParentCase to be set. Emails are linked to a docket indirectly: first
    ''' the case's email-document records whose DocketNumber matches, then the case emails whose UID
    ''' appears among those records' CaseEmailUID values. With no matches the result is an empty
    ''' list.
    ''' </summary>
    Private Function GetActiveCaseEmails(ByVal pActiveDocket As cCaseDocket) As List(Of cCaseEmail)
        ' pull only those CaseEmailDocuments that are active with the provided docket's parent case (assumes ParentCase on the docket is already set)
        Dim activeCaseEmailDocuments As IEnumerable(Of cCaseEmailDocument) = (From caseEmailDoc As cCaseEmailDocument In pActiveDocket.ParentCase.CaseEmailDocuments Where caseEmailDoc.DocketNumber = pActiveDocket.DocketNumber)

        ' leverage the active CaseEmailDocuments to get the actual matching CaseEmails.
        Dim activeCaseEmails As List(Of cCaseEmail) = Nothing
        If Not (activeCaseEmailDocuments Is Nothing) Then
            activeCaseEmails = (From caseEmail As cCaseEmail In pActiveDocket.ParentCase.CaseEmails Where activeCaseEmailDocuments.Any(Function(caseEmailDoc) caseEmailDoc.CaseEmailUID = caseEmail.UID)).ToList
        End If
        Return activeCaseEmails
    End Function

#End Region

#Region " Public Methods "

    ''' <summary>
    ''' Joins two icons side by side and takes ownership of both inputs. Example: two 16x16 icons
    ''' give a 32x16 bitmap, with img drawn at x=0 and img2 at x=16. Height follows img, so a taller
    ''' img2 is clipped. When img is Nothing, img2 is returned as is and not disposed.
    ''' </summary>
    Private Shared Function AddExtraIcon(ByVal img As Image, ByVal img2 As Image) As Image
        If img Is Nothing Then Return img2
        Dim bm As Bitmap = Nothing
        Try
            ' If creating or drawing fails, the exception is swallowed and the original img is
            ' returned. The Finally block still disposes img2.
            bm = New Bitmap(img.Width + img2.Width, img.Height)
            Using g As Graphics = Graphics.FromImage(bm)
                Dim rec As New Rectangle(New Point(0, 0), New Size(img.Width, img.Height))
                g.DrawImage(img, rec)
                Dim r2 As New Rectangle(New Point(img.Width, 0), New Size(img2.Width, img2.Height))
                g.DrawImage(img2, r2)

            End Using
            If Not bm Is Nothing Then
                ' On success the first input is disposed and replaced by the new bitmap. Callers
                ' must not use the image they passed in afterwards.
                img.Dispose()
                img = Nothing
                img = bm
            End If
        Catch ex As Exception

        Finally
            If img2 IsNot Nothing Then
                img2.Dispose()
                img2 = Nothing
            End If
        End Try

        Return img
    End Function

#End Region

#Region " Events "

    Protected Sub listBoxAutoComplete_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles listBoxAutoComplete.KeyDown
        ' Any key pressed while the list has focus sends focus back to the text box, so typing
        ' keeps going to the docket text rather than the list.
        Me._DocketTextBox.Focus()
    End Sub

    Protected Sub listBoxAutoComplete_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles listBoxAutoComplete.DoubleClick
        ' _currentRowBeingEdited of 1 means the single entry row of fgNewDocket; larger values are
        ' rows in fgDockets. Anything below 1 or a non-single selection does nothing.
        If Me.listBoxAutoComplete.SelectedItems.Count = 1 AndAlso Me._currentRowBeingEdited >= 1 Then
            Me._isMouseOver = False
            Me._docketFinishEdit = False
            ' Flags are cleared before hiding so the text box LostFocus logic does not treat the
            ' list as still being hovered.
            Me.listBoxAutoComplete.Hide()


            If Me._currentRowBeingEdited = 1 Then
                ' add to grid
                Me.fgNewDocket.Rows(Me._currentRowBeingEdited).Item(eColumnNameFGCol.DocketText) = DirectCast(Me.listBoxAutoComplete.SelectedItem, FENRIZAListBoxItem).Text
                ' Writing the value and then starting and finishing an edit on column 5 pushes the
                ' chosen code through the grid's normal edit-commit path.
                Me.fgNewDocket.StartEditing(Me._currentRowBeingEdited, 5)
                Me.fgNewDocket.FinishEditing()

            Else
                fgDockets.Rows(Me._currentRowBeingEdited).Item(eColumnNameFGCol.DocketText) = DirectCast(listBoxAutoComplete.SelectedItem, FENRIZAListBoxItem).Text
                fgDockets.StartEditing(Me._currentRowBeingEdited, 5)
                fgDockets.FinishEditing()
            End If
        End If
    End Sub

    Protected Sub listBoxAutoComplete_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles listBoxAutoComplete.MouseEnter
        Me._isMouseOver = True
    End Sub

    Protected Sub listBoxAutoComplete_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles listBoxAutoComplete.MouseLeave
        Me._isMouseOver = False
    End Sub

    ''' <summary>
    ''' The selection is applied here only when an item is selected, because the cleared or refilled
    ''' list reports an index of -1.
    ''' </summary>
    Protected Sub listBoxAutoComplete_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles listBoxAutoComplete.SelectedIndexChanged
        'the text change lags behind as the keyboard jumping up and down the index triggered
        'this event and led to having the wrong value stored in the layout
        'e.g. if DW was the first item in the list but UW was typed the text box layout would have UW while
        'index on the list wants to be the DW item.  So off of the tab key or key=return i set the layout
        'correctly
        If listBoxAutoComplete.SelectedIndex < 0 Then
            Exit Sub
        End If
        _DocketTextBox.Text = DirectCast(listBoxAutoComplete.SelectedItem, FENRIZAListBoxItem).Text
        ' _isNewDocketToResize, set by whichever grid's BeforeEdit ran last, decides which grid's
        ' current row gets the chosen code.
        Dim fgNew As C1FlexGrid = If(_isNewDocketToResize, fgNewDocket, fgDockets)
        fgNew.Rows(fgNew.Row).Item(eColumnNameFGCol.DocketText) = _DocketTextBox.Text

        ' Editing restarts only when the change came from the mouse over the list; keyboard
        ' navigation leaves the text box editing in place.
        If Me._isMouseOver Then
            fgNew.StartEditing()
        End If

        Me._DocketTextBox.Focus()
    End Sub

    ''' <summary>
    ''' Clears the list first, so any early exit leaves it empty and returns False. Empty or null
    ''' text also yields False.
    ''' </summary>
    Private Function PopulateListBoxAutoComplete(ByVal text As String) As Boolean
        Me.listBoxAutoComplete.Items.Clear()
        If CaseDockets Is Nothing OrElse CaseDockets.ParentCase Is Nothing OrElse CaseDockets.ParentCase.CourtType Is Nothing OrElse CaseDockets.ParentCase.CourtType.DocketCodes Is Nothing Then Return False

        If Not String.IsNullOrEmpty(text) Then
            ' A code matches if its code, short description or description is similar to the typed
            ' text. The results are sorted by code, and each item uses the code as both its
            ' display text and its value.
            Dim docketCodes As List(Of cDocketCode) = (From x As cDocketCode In CaseDockets.ParentCase.CourtType.DocketCodes Where x.DocketCode.IsSimilarTo(text) OrElse x.ShortDescription.IsSimilarTo(text) OrElse x.Description.IsSimilarTo(text) Order By x.DocketCode).ToList

            Dim listTempDocketCodes As List(Of FENRIZAListBoxItem) = New List(Of FENRIZAListBoxItem)()
            For Each item As cDocketCode In docketCodes
                listTempDocketCodes.Add(New FENRIZAListBoxItem(item.DocketCode, item.DocketCode))
            Next
            If listTempDocketCodes.Count > 0 Then
                For Each item As FENRIZAListBoxItem In listTempDocketCodes
                    Me.listBoxAutoComplete.Items.Add(item)
                Next
                Me.listBoxAutoComplete.DisplayMember = "Text"
                Me.listBoxAutoComplete.ValueMember = "Value"
            End If
            docketCodes.Clear()
            docketCodes = Nothing
        End If
        ' The True or False result tells the key handlers whether to show or hide the list.
        Return (Me.listBoxAutoComplete.Items.Count > 0)
    End Function

    Protected Sub DocketEntryTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _DocketTextBox.TextChanged
        ' Resize Change height of grid cell containing Docket text

        'dimension grid variable that will either be set to the existing grid or null and not used
        Dim fg As C1FlexGrid = If(Me._isNewDocketToResize, Nothing, Me.fgDockets)

        If fg Is Nothing Then
            Exit Sub
        End If

        ' Adjust height of cell containing Docket text
        Using g As Drawing.Graphics = Me._DocketTextBox.CreateGraphics
            ' Measures the wrapped text height within the DocketText column width less 2 pixels,
            ' then adds 2 pixels of padding. Example: text wrapping to three 13-pixel lines
            ' measures 39, so the row becomes 41 pixels tall.
            Dim s As SizeF = g.MeasureString(Me._DocketTextBox.Text, _DocketTextBox.Font, fg.Cols(eColumnNameFGCol.DocketText).Width - 2)
            Try
                ' _currentRowToResize comes from fgDockets_BeforeEdit. Any failure setting the
                ' height is ignored, and leaving the Using block still disposes the Graphics.
                fg.Rows(Me._currentRowToResize).Height = CInt(s.Height) + 2
                Exit Sub

            Catch ex As Exception
                Exit Sub

            End Try
        End Using

    End Sub

    Private Sub DocketTextBox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _DocketTextBox.MouseDown
        ' Clicking in the text box closes the list and resets both shared flags, the same reset
        ' used everywhere the list is hidden.
        Me._isMouseOver = False
        Me._docketFinishEdit = False
        Me.listBoxAutoComplete.Hide()
    End Sub

    Private Sub DocketTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _DocketTextBox.LostFocus
        ' When focus moves to the list by mouse, _isMouseOver is already True, so the list stays
        ' open long enough for the click or double-click to register.
        If Not Me._isMouseOver AndAlso Me.listBoxAutoComplete.Visible Then
            Me._isMouseOver = False
            Me._docketFinishEdit = False
            Me.listBoxAutoComplete.Hide()
        End If
        ' Docket-code checking is turned back on each time focus leaves, undoing the switch-off
        ' done in KeyDown when a list entry is accepted.
        Me.DocketTextBox.EnableCheckDocketCode = True
    End Sub

    Private Sub DocketTextBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _DocketTextBox.KeyUp

        ' Up and Down are skipped here because KeyDown already moved the selection, and refilling
        ' the list would reset it.
        If e.KeyCode <> Keys.Up AndAlso e.KeyCode <> Keys.Down Then
            ' Delete and Backspace always refresh the list from the remaining text, and hide it
            ' when nothing matches.
            If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back Then
                Me._typed = Me._DocketTextBox.Text

                'find item in the list that starts with the same thing

                If Me.PopulateListBoxAutoComplete(Me._typed) Then
                    ' _cellX and _cellY were set by the grid's BeforeEdit to the edited cell's
                    ' position plus a per-grid vertical offset.
                    Dim p As Point = New Point(Me._cellX, Me._cellY)
                    Me.listBoxAutoComplete.Location = p
                    Me.listBoxAutoComplete.BringToFront()
                    Me.listBoxAutoComplete.Show()

                Else
                    Me._isMouseOver = False
                    Me._docketFinishEdit = False
                    Me.listBoxAutoComplete.Hide()
                End If
            ElseIf e.KeyValue >= 48 Then
                ' And binds tighter than Or here, so only key values 48–57, 65–90 and 97–122 reach
                ' the refresh branch; 58–64, 91–96 and values above 122 exit. The NumPad
                ' exclusions apply only to the over-122 part.
                If e.KeyValue >= 58 AndAlso e.KeyValue <= 64 OrElse e.KeyValue >= 91 AndAlso e.KeyValue <= 96 OrElse e.KeyValue > 122 AndAlso e.KeyData <> Keys.NumPad0 AndAlso e.KeyData <> Keys.NumPad1 AndAlso e.KeyData <> Keys.NumPad2 AndAlso e.KeyData <> Keys.NumPad3 AndAlso e.KeyData <> Keys.NumPad4 AndAlso e.KeyData <> Keys.NumPad5 AndAlso e.KeyData <> Keys.NumPad6 AndAlso e.KeyData <> Keys.NumPad7 AndAlso e.KeyData <> Keys.NumPad8 AndAlso e.KeyData <> Keys.NumPad9 Then
                    Exit Sub

                Else
                    Me._typed = Me._DocketTextBox.Text

                    'find item in the list that starts with the same thing

                    If Me.PopulateListBoxAutoComplete(Me._typed) Then
                        Dim p As Point = New Point(Me._cellX, Me._cellY)
                        Me.listBoxAutoComplete.Location = p
                        Me.listBoxAutoComplete.BringToFront()
                        Me.listBoxAutoComplete.Show()

                    Else
                        Me._isMouseOver = False
                        Me._docketFinishEdit = False
                        Me.listBoxAutoComplete.Hide()
                    End If

                    ' With exactly one match and the setting on, that match is selected, which
                    ' fires SelectedIndexChanged and copies it into the text box and grid cell.
                    If Me.listBoxAutoComplete.Items.Count = 1 AndAlso CourtGlobal.Globals.Settings.AutoSelectLastChoiceInDropDown Then
                        Me.listBoxAutoComplete.SelectedIndex = 0
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' KeyDown handles navigation and acceptance, while KeyUp handles refreshing the list after the
    ''' text has changed.
    ''' </summary>
    Private Sub DocketTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _DocketTextBox.KeyDown
        If e.KeyCode = Keys.Up Then
            If Me.listBoxAutoComplete.Visible Then
                ' The selection stops at the first and last items rather than wrapping. Marking
                ' the key handled stops the text box from also acting on it.
                If Me.listBoxAutoComplete.SelectedIndex > 0 Then
                    Me.listBoxAutoComplete.SelectedIndex -= 1
                End If
                e.Handled = True
            End If
        ElseIf e.KeyCode = Keys.Down Then
            If Me.listBoxAutoComplete.Visible Then
                If Me.listBoxAutoComplete.SelectedIndex < (Me.listBoxAutoComplete.Items.Count - 1) Then
                    Me.listBoxAutoComplete.SelectedIndex += 1
                End If
                e.Handled = True
            End If
        ElseIf e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back Then
        Else
            ' Key values outside the digit and letter ranges close the list. Enter, Tab and Space
            ' first accept the selected item when there is one.
            If e.KeyValue < 48 OrElse (e.KeyValue >= 58 AndAlso e.KeyValue <= 64) OrElse (e.KeyValue >= 91 AndAlso e.KeyValue <= 96) OrElse e.KeyValue > 122 Then
                If Me.listBoxAutoComplete.Visible Then
                    If e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Tab OrElse e.KeyCode = Keys.Space Then
                        If Me.listBoxAutoComplete.SelectedIndex >= 0 Then
                            Me._DocketTextBox.Text = DirectCast(Me.listBoxAutoComplete.SelectedItem, FENRIZAListBoxItem).Text
                            e.Handled = True
                        End If
                    End If
                    ' Docket-code checking is switched off so that losing focus during this
                    ' acceptance does not re-check the code; LostFocus switches it back on.
                    Me.DocketTextBox.EnableCheckDocketCode = False
                    Me._isMouseOver = False
                    Me._docketFinishEdit = False
                    Me.listBoxAutoComplete.Hide()
                End If
            End If
        End If
    End Sub


    Private Sub fgDockets_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgDockets.BeforeEdit
        Dim r As Rectangle = Me.fgDockets.GetCellRect(e.Row, e.Col)
        _cellX = r.X
        ' The vertical offset for the list is 65 pixels here, against 15 for the new-docket grid.
        _cellY = r.Y + 65

        ' For column 12 the cell value is replaced by its string form before the editor opens.
        If e.Col = 12 Then
            ' Leave Mementos Alone
            Me.fgDockets.Rows(e.Row).Item(e.Col) = Convert.ToString(Me.fgDockets.Rows(e.Row).Item(e.Col))
        End If
        ' resize columns when edit begins, not just when text changes or a row is added
        Me._currentRowToResize = e.Row
        ' Tells TextChanged and SelectedIndexChanged that fgDockets is the active grid.
        Me._isNewDocketToResize = False
    End Sub

    Private Sub fgNewDocket_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgNewDocket.BeforeEdit
        Dim r As Rectangle = Me.fgNewDocket.GetCellRect(e.Row, e.Col)
        Me._cellX = r.X
        Me._cellY = r.Y + 15

        ' resize columns when edit begins, not just when text changes or a row is added
        Me._currentRowToResize = 1
        Me._isNewDocketToResize = True
    End Sub

    Private Sub DocketTextBox_FinishEdit(sender As Object, e As EventArgs) Handles _DocketTextBox.FinishEdit
        ' Only a C1FlexGrid sender is acted on; any other sender is ignored.
        Dim fg As C1FlexGrid = TryCast(sender, C1FlexGrid)
        If fg Is Nothing Then Exit Sub

        ' make sure the event came from an actual click when adding a new row (EventArgs.Empty
        ' was being passed when the first docket row was being entered)
        Me._docketFinishEdit = If(e Is EventArgs.Empty, False, True)
        'CommitEdit on grid was locking up WinForms in some cases, so FinishEditing is used
        fg.FinishEditing()
    End Sub
#End Region

    ''' <summary>
    ''' Copies each column width resized in the entry grid to the same column of fgDockets, keeping
    ''' the two grids' columns lined up.
    ''' </summary>
    Private Sub fgNewDocket_AfterResizeColumn(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgNewDocket.AfterResizeColumn
        Me.fgDockets.Cols(e.Col).Width = Me.fgNewDocket.Cols(e.Col).Width
        Me.fgDockets.Cols(e.Col).WidthDisplay = Me.fgNewDocket.Cols(e.Col).WidthDisplay
    End Sub

    Private Sub fgNewDocket_BeforeSort(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.SortColEventArgs) Handles fgNewDocket.BeforeSort

        ' Clicking the current sort column flips the direction; clicking a new column starts
        ' ascending.
        If e.Col = _SortColumn Then
            If _SortOrder = SortFlags.Descending Then
                _SortOrder = SortFlags.Ascending
                DocketSorter.DocketSortDirection = enumDocketSortDirection.ASC
            Else
                _SortOrder = SortFlags.Descending
                DocketSorter.DocketSortDirection = enumDocketSortDirection.DESC
            End If
        Else
            ' Columns not listed below still become _SortColumn but keep the previous
            ' DocketSortType.
            _SortColumn = CType(e.Col, ucCaseDocketGrid2.eColumnNameFGCol)

            Select Case _SortColumn
                Case ucCaseDocketGrid2.eColumnNameFGCol.DocketDate
                    DocketSorter.DocketSortType = enumDocketSortType.DateSeq
                Case ucCaseDocketGrid2.eColumnNameFGCol.DocketText
                    DocketSorter.DocketSortType = enumDocketSortType.DocketText
                Case ucCaseDocketGrid2.eColumnNameFGCol.DocketCode
                    DocketSorter.DocketSortType = enumDocketSortType.DocketCode
                Case ucCaseDocketGrid2.eColumnNameFGCol.CreatedStamp
                    DocketSorter.DocketSortType = enumDocketSortType.CreateDate
                Case ucCaseDocketGrid2.eColumnNameFGCol.ModifiedStamp
                    DocketSorter.DocketSortType = enumDocketSortType.ModifyDate
                Case ucCaseDocketGrid2.eColumnNameFGCol.AssignedInfo
                    DocketSorter.DocketSortType = enumDocketSortType.AssignedInfo
                Case ucCaseDocketGrid2.eColumnNameFGCol.FiledByUser
                    DocketSorter.DocketSortType = enumDocketSortType.FiledByUser
            End Select

            _SortOrder = SortFlags.Ascending
            DocketSorter.DocketSortDirection = enumDocketSortDirection.ASC

        End If

        ' Set event SortFlag to None to keep C1FlexGrid from refreshing and Sorting the Grid
        e.Order = SortFlags.None

        ' refresh the grid
        Dim lastDocket As cCaseDocket = Nothing
        ' The grid's own sort is suppressed via e.Order, and Bind is called with no docket to
        ' select, so the rows are rebuilt after the DocketSorter settings change.
        Bind(lastDocket, Nothing, False, Nothing)

    End Sub


    Private Sub fgNewDocket_KeyDownEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyEditEventArgs) Handles fgNewDocket.KeyDownEdit
        ' The lookup key compares against KeyData, so it must match with any modifier keys
        ' included.
        If e.KeyData = CourtGlobal.CourtKeys.DoLookup Then
            ShowDocketLookup(fgNewDocket)
        End If
    End Sub

End Class
