' Runs the add-new docket row (fgNewDocket) above the case's docket list (fgDockets). It covers
' keyboard moves between the two grids, the choice of cell editors, and turning a typed entry into
' a saved cCaseDocket. It also places rows for saved dockets that the case reports. The
' in-progress docket is held in _AddNewRow and shown in row 1 of fgNewDocket. GetActiveCaseDocket
' chooses between it and the current fgDockets row, and most handlers act through that choice.
' LastDate carries the date of the most recent entry between handlers. mbLoading and
' _SuspendSaving are raised only around grid rebuilds and row moves.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports CourtControls
Imports CourtConstants
Imports FENRIZALib.Conversion


Partial Public Class ucCaseDocketGrid2
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC


    ''' <summary>
    ''' Capture key events on fgNewDocket, a user has requested to navigate to the case docket grid,
    ''' the current dat needs to be set, or a lookup is being done to find the docket by 
    ''' the user entered text.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub fgNewDocket_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgNewDocket.KeyDown

        ' Only the navigation cases set e.Handled. The find, date and lookup keys, and any
        ' unmatched key, stay available to the grid's default processing.
        Select Case e.KeyData
            Case CourtKeys.DocketFind
                ' The find keys do nothing unless the parent is a ucCaseDocketGridControl.
                If (TypeOf ParentControl Is ucCaseDocketGridControl) Then
                    ParentControl.FocusOnFind()
                End If
            Case CourtKeys.DocketFindNext
                If (TypeOf ParentControl Is ucCaseDocketGridControl) Then
                    ParentControl.Find()
                End If
            Case Keys.Down
                ' This only applies when the list has rows; with an empty list the key is left to
                ' fgNewDocket. Clearing fgNewDocket.Row first leaves only one grid with a selected
                ' row.
                If (fgDockets.Rows.Count > 0) Then
                    ' Change the focus to the docket grid instead of the add new docket part
                    fgNewDocket.Row = -1
                    ' previous version left the close-sequence grid selected, which was unexpected
                    fgDockets.Row = 0
                    fgDockets.Focus()
                    ' Marking the key handled stops fgNewDocket from also moving within its own
                    ' rows.
                    e.Handled = True
                End If
            ' Keys.Next is Page Down. The selection moves to the first list row as for Down, then
            ' the key is sent again so the list grid itself pages.
            Case Keys.Next
                If (fgDockets.Rows.Count > 0) Then
                    ' Change the focus to the docket grid instead of the add new docket part
                    fgNewDocket.Row = -1
                    ' previous version left the close-sequence grid selected, which was unexpected
                    fgDockets.Row = 0
                    fgDockets.Focus()
                    e.Handled = True
                    ' SendKeys queues the keystroke for whichever control has focus, which is now
                    ' fgDockets.
                    SendKeys.Send("{PgDn}")
                End If
            ' End jumps straight to the last list row instead of the first.
            Case Keys.End
                If (fgDockets.Rows.Count > 0) Then
                    ' Change the focus to the docket grid instead of the add new docket part
                    fgNewDocket.Row = -1
                    ' previous version left the close-sequence grid selected, which was unexpected
                    fgDockets.Row = fgDockets.Rows.Count - 1
                    fgDockets.Focus()
                    e.Handled = True
                End If
            ' Stamps the database server's current date on whichever docket GetActiveCaseDocket
            ' resolves to, either the add-new docket or the selected list row.
            Case CourtKeys.SetCurrentDate
                Dim DocketData As cCaseDocket = GetActiveCaseDocket()
                ' The round trip through ToShortDateString drops the time, so DocketDate holds
                ' midnight of the current date.
                DocketData.DocketDate = CDateFromObj(CourtGlobal.Globals.Database.GetCurrentDateTime.ToShortDateString())
                ' This is a reference comparison. The add-new docket exists only as row 1 of
                ' fgNewDocket, so that cell is written directly.
                If _AddNewRow Is DocketData Then
                    'from here the docket date is used to set sequence in the grid
                    fgNewDocket.Rows(1).Item(eColumnNameFGCol.DocketDate) = DocketData.DocketDate
                Else
                    ' For an existing entry, column 2 of the list row receives the date as a short
                    ' date string.
                    fgDockets.SetData(fgDockets.Row, 2, DocketData.DocketDate.ToShortDateString())
                    ' When the new date is later than LastDate, the first docket in CaseDockets
                    ' also gets the new date, but only if its DocketCodeID is 0.
                    If CDateFromObj(LastDate) < DocketData.DocketDate Then
                        Dim firstDocket As cCaseDocket = CaseDockets.Items(0)
                        If firstDocket.DocketCodeID = 0 Then
                            firstDocket.DocketDate = DocketData.DocketDate
                        End If
                    End If
                End If
                ' save the current date used for the entires
                LastDate = DocketData.DocketDate.ToShortDateString()
            ' Opens the docket lookup against fgNewDocket so the chosen docket fills the add-new
            ' row.
            Case CourtKeys.DoLookup
                ShowDocketLookup(fgNewDocket)
        End Select

    End Sub

    ''' <summary>
    ''' When the user selects the add new row, if the control has an image to 
    ''' display, clear it.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub fgNewDocket_AfterSelChange(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgNewDocket.AfterSelChange
        ' This is called during shutdown of the window which results in an error being thrown. Let's just prevent things from blowing up.
        If Not fgNewDocket.IsDisposed AndAlso Not fgNewDocket.Disposing Then
            ' Entering the add-new row blanks any docket image and its caption in the parent.
            If Not ParentControl Is Nothing Then
                If Not (ParentControl.ImageControl Is Nothing) Then
                    ParentControl.ImageControl.LoadNothing()
                    ParentControl.SetDockedCaption(Nothing, True)
                End If
            End If
            ' The rest applies only when fgNewDocket has a row above 0 selected.
            If Me.fgNewDocket.Row > 0 Then
                ' GetActiveCaseDocket checks fgDockets first. Clearing its row makes the active
                ' docket resolve to _AddNewRow.
                Me.fgDockets.Row = -1 ' removes highlighting from Side panel docket's grid NOT Delete case docket(s)
                Me.fgNewDocket.Focus()
                ' Columns above 5 snap to DocketText and columns below 4 snap to DocketDate, so
                ' the cursor stays on the entry columns.
                If Me.fgNewDocket.Col > 5 Then
                    Me.fgNewDocket.Col = eColumnNameFGCol.DocketText
                ElseIf Me.fgNewDocket.Col < 4 Then
                    Me.fgNewDocket.Col = eColumnNameFGCol.DocketDate
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles what control will be used for editing the add new row of the 
    ''' case docket grid.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub fgNewDocket_StartEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgNewDocket.StartEdit
        ' Read-only mode cancels the edit before any editor is chosen.
        If [ReadOnly] Then
            e.Cancel = True 'not editable.
            Exit Sub
        End If
        Try
            ' Only the date and text columns get custom editors; other columns keep the grid's
            ' default editor. mbStartEditing is cleared again at the end of fgNewDocket_AfterEdit.
            Select Case e.Col
                Case eColumnNameFGCol.DocketDate
                    Me.mbStartEditing = True
                    ' DocketTextBox state is cleared even when the date is edited, so a stale code
                    ' match cannot carry into the text edit that follows.
                    Me.DocketTextBox.StartEditClearVariables()
                    Me.fgNewDocket.Editor = _DateBoxEditor

                Case eColumnNameFGCol.DocketText
                    Me.mbStartEditing = True
                    Me.fgNewDocket.Editor = DocketTextBox
                    Me.DocketTextBox.StartEditClearVariables()

            End Select
        Catch ex As Exception
            ShowError(ex, "")
        End Try

    End Sub

    ''' <summary>
    ''' Works only when the control is editable and the add-new grid is visible. It shifts the
    ''' active docket's sequence, then reselects that docket at its new sorted position. The sorter
    ''' index counts data rows from zero, so Rows.Fixed is added: index 3 with one fixed row selects
    ''' grid row 4.
    ''' </summary>
    Public Sub IncreaseSelectedDocketSequence()
        If Not [ReadOnly] AndAlso fgNewDocket.Visible = True Then
            ' add new docket part, row mode?
            Dim tDocketData As cCaseDocket = GetActiveCaseDocket()
            If tDocketData IsNot Nothing Then
                Dim tSequence As Integer = tDocketData.DocketSequenceNumber
                tDocketData.IncreaseSequence()
                ' _SuspendSaving is True only while the selection moves to the repositioned row.
                _SuspendSaving = True
                Me.fgDockets.Row = Me.DocketSorter.IndexByCaseDocketID(tDocketData.CaseDocketID) + Me.fgDockets.Rows.Fixed
                _SuspendSaving = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of IncreaseSelectedDocketSequence that lowers the sequence instead.
    ''' </summary>
    Public Sub DecreaseSelectedDocketSequence()
        If Not [ReadOnly] AndAlso fgNewDocket.Visible = True Then
            Dim tDocketData As cCaseDocket = GetActiveCaseDocket()
            If tDocketData IsNot Nothing Then
                Dim tSequence As Integer = tDocketData.DocketSequenceNumber
                tDocketData.DecreaseSequence()
                _SuspendSaving = True
                Me.fgDockets.Row = Me.DocketSorter.IndexByCaseDocketID(tDocketData.CaseDocketID) + Me.fgDockets.Rows.Fixed
                _SuspendSaving = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the add-new row with mbLoading forced True, then restores the caller's mbLoading
    ''' value on every path. Layout is suspended and resumed only when the caller was not already
    ''' loading, so a nested call never resumes layout early.
    ''' </summary>
    Public Sub AddEditRow()

        Dim bLoadingState As Boolean
        bLoadingState = Me.mbLoading

        If AllowAddNew = True Then

            Try
                If Not bLoadingState Then Me.fgDockets.SuspendLayout()
                Me.mbLoading = True
                Me.InitAddNewRow()


                Me.DocketTextBox.Text = ""
            Catch ex As Exception
                Me.mbLoading = bLoadingState
                ShowError(ex, "")
            Finally
                If Not bLoadingState Then Me.fgDockets.ResumeLayout()
            End Try
        End If

        Me.mbLoading = bLoadingState

    End Sub

    ''' <summary>
    ''' Gives fgDockets priority: it returns a list row's UserData when that row lies inside the
    ''' data range. Otherwise it returns _AddNewRow when fgNewDocket has a data row selected. It
    ''' returns Nothing when neither applies or when the list row's UserData is not a cCaseDocket.
    ''' </summary>
    Public Function GetActiveCaseDocket() As cCaseDocket

        Dim tDocketData As cCaseDocket = Nothing

        If (Me.fgDockets.Row >= Me.fgDockets.Rows.Fixed) AndAlso (Me.fgDockets.Row < Me.fgDockets.Rows.Count) Then
            tDocketData = TryCast(Me.fgDockets.Rows(Me.fgDockets.Row).UserData, cCaseDocket)
        ElseIf Me.fgNewDocket.Row >= Me.fgNewDocket.Rows.Fixed Then
            tDocketData = _AddNewRow
        End If
        Return tDocketData

    End Function

    ''' <summary>
    ''' Returns an empty list, not Nothing, when no rows are selected. Selected fixed rows are
    ''' skipped.
    ''' </summary>
    Public Function GetSelectedCaseDockets() As List(Of cCaseDocket)

        Dim arrSelectedItems As New List(Of cCaseDocket)
        Dim tDocket As cCaseDocket

        If Me.fgDockets.Rows.Selected Is Nothing OrElse Me.fgDockets.Rows.Selected.Count = 0 Then
            Return arrSelectedItems
        End If

        For Each fgRow As C1.Win.C1FlexGrid.Row In Me.fgDockets.Rows.Selected
            If fgRow.Index >= Me.fgDockets.Rows.Fixed Then
                tDocket = fgRow.UserData
                arrSelectedItems.Add(tDocket)
            End If
        Next
        Return arrSelectedItems

    End Function

    ''' <summary>
    ''' pRow is a grid index that includes fixed rows, and no range check is made.
    ''' </summary>
    Public Function GetCaseDocketForRow(ByVal pRow As Integer) As cCaseDocket
        Return CType(Me.fgDockets.Rows.Item(pRow).UserData, cCaseDocket)
    End Function

    ''' <summary>
    ''' Linear scan over all rows. Rows whose UserData is not a cCaseDocket, such as fixed rows, are
    ''' skipped. Returns -1 when the ID is not shown.
    ''' </summary>
    Public Function GetRowForCaseDocket(ByVal tCaseDocketID As Integer) As Integer
        For Each row As C1.Win.C1FlexGrid.Row In Me.fgDockets.Rows
            If TypeOf row.UserData Is cCaseDocket Then
                If CType(row.UserData, cCaseDocket).CaseDocketID = tCaseDocketID Then
                    Return row.Index
                End If
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Finds one child of the parent case of the given type. A lone item is returned without
    ''' asking; otherwise the user picks from a lookup. Names come from the type name minus its
    ''' first character: a type named cCasePetition gives value field CasePetitionID and the caption
    ''' "To which Petition should this docket be associated?". Returns Nothing on cancel or error.
    ''' </summary>
    Private Function DisplayCollectionClass(ByRef pcSingleTargetType As System.Type, ByVal psFieldName As String) As FENRIZA.SharedRemoting.FENRIZABaseClassItem
        Dim tBase As FENRIZA.SharedRemoting.FENRIZABaseClassItem = Nothing
        Try
            Dim tChildCollections = DirectCast(CaseDockets, FENRIZA.Court.Business.cBaseCaseDockets).ParentCase.GetChildCollection(pcSingleTargetType, True)
            ' Only the first child collection returned by the parent case is used.
            Dim tCollection As FENRIZA.SharedRemoting.IPTGBaseClassCollection = tChildCollections(0)
            If tCollection IsNot Nothing Then
                ' Any count other than exactly one, including zero, goes to the lookup dialog.
                If tCollection.Count() = 1 Then
                    tBase = DirectCast(tCollection.InnerList()(0), FENRIZA.SharedRemoting.FENRIZABaseClassItem)
                Else
                    ' Ask user which one.
                    Using tLookup As New FENRIZA.DradaNo.frmLookup("", Nothing)

                        tLookup.DataSource = tCollection

                        Dim tDocketValueMember As String

                        tDocketValueMember = pcSingleTargetType.Name.Substring(1) & "ID"


                        Dim tNameCol As FENRIZA.DradaNo.FENRIZAColumnInfo = New FENRIZA.DradaNo.FENRIZAColumnInfo(psFieldName)
                        Dim tIDCol As FENRIZA.DradaNo.FENRIZAColumnInfo = New FENRIZA.DradaNo.FENRIZAColumnInfo(tDocketValueMember)

                        tLookup.LookupControl.GridColumns.Add(tNameCol)
                        tLookup.LookupControl.GridColumns.Add(tIDCol)
                        tLookup.Text = "To which " & pcSingleTargetType.Name.Substring(1).Replace("Case", "") & " should this docket be associated?"

                        ' The ID column is hidden but is the value field, so SelectedValue is the
                        ' chosen ID.
                        tIDCol.Hidden = True
                        tIDCol.ShowOnSearch = False
                        tLookup.LookupControl.ValueFieldName = tDocketValueMember
                        tLookup.LookupControl.ShowSearch = True

                        If tLookup.ShowDialog() = DialogResult.OK Then

                            Dim tTargetID As Integer
                            tTargetID = CIntFromObj(tLookup.SelectedValue)

                            ' The chosen item is fetched from the parent case by ID rather than
                            ' taken from the lookup's row.
                            tBase = DirectCast(CaseDockets, FENRIZA.Court.Business.cBaseCaseDockets).ParentCase.GetChild(pcSingleTargetType, tTargetID, True)

                        End If

                    End Using
                End If

            End If
        Catch ex As Exception
            ShowError(ex, "")

        End Try

        Return tBase

    End Function

    ''' <summary>
    ''' Uses the same priority as GetActiveCaseDocket but checks only the lower row bound. Returns
    ''' Nothing when neither grid has a data row selected.
    ''' </summary>
    Private Function GetActiveGrid() As C1.Win.C1FlexGrid.C1FlexGrid

        Dim gMyGrid As C1.Win.C1FlexGrid.C1FlexGrid = Nothing

        If Me.fgDockets.Row >= Me.fgDockets.Rows.Fixed Then
            gMyGrid = Me.fgDockets
        ElseIf Me.fgNewDocket.Row >= Me.fgNewDocket.Rows.Fixed Then
            gMyGrid = Me.fgNewDocket
        End If
        Return gMyGrid

    End Function

    ''' <summary>
    ''' Helper function used to display a dialogue if set up for a docket code. The 
    ''' dialogue would remind the user to do something, such as requesting a copy
    ''' of the prisoner's phone records, etc...
    ''' </summary>
    ''' <param name="docketCodeId">Docket Code ID</param>
    ''' <remarks></remarks>
    Private Sub CheckToShowDocketPromptForDocketCodeId(docketCodeId As Integer)
        ' IDs of zero or below skip the lookup entirely.
        If docketCodeId <= 0 Then
            ' nothing to do
            Exit Sub
        End If
        Dim oDocketCode As cDocketCode = CourtGlobal.Globals.DocketCodes.GetByID(docketCodeId)
        If Not oDocketCode Is Nothing Then
            ' Nothing is shown for unknown codes or for codes with an empty prompt.
            If Not String.IsNullOrEmpty(oDocketCode.PromptDialogue) Then
                MessageBox.Show(oDocketCode.PromptDialogue, "Benchmark")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it only runs once attached with AddHandler. Unlike the grid's key
    ''' handler, it updates neither LastDate nor the first docket.
    ''' </summary>
    Private Sub DateBoxEditor_KeyDown(sender As Object, e As KeyEventArgs)
        Try
            If Not TypeOf (sender) Is FENRIZA.DradaNo.FENRIZADateBox Then
                Return
            End If
            If e.KeyData = CourtGlobal.CourtKeys.SetCurrentDate Then
                Dim DocketData As cCaseDocket = Me.GetActiveCaseDocket()
                DocketData.DocketDate = CDateFromObj(CourtGlobal.DataLayer.DataBase.GetCurrentDateTime.ToShortDateString())
                If Me._AddNewRow Is DocketData Then
                    Me.fgNewDocket.Rows(1).Item(eColumnNameFGCol.DocketDate) = DocketData.DocketDate
                Else
                    Me.fgDockets.SetData(Me.fgDockets.Row, 2, DocketData.DocketDate.ToShortDateString())
                End If
            End If
        Catch ex As Exception
            ShowError(ex, "")
        End Try

    End Sub

    ''' <summary>
    ''' Main commit path for the add-new row: it validates the date, rejects unmatched text, then
    ''' saves, prints and resets.
    ''' </summary>
    Private Sub fgNewDocket_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgNewDocket.AfterEdit

        ' While the autocomplete list is visible under the mouse and editing is not finished, the
        ' edit is cancelled so the click can reach the list. Row 1 is recorded as the row being
        ' edited.
        If Me._isMouseOver AndAlso Me.listBoxAutoComplete.Visible AndAlso Not _docketFinishEdit Then
            Me._currentRowBeingEdited = 1
            e.Cancel = True
            Exit Sub
        End If

        If Me._AddNewRow IsNot Nothing Then
            ' A future date is clamped to the current database time. Date.MinValue, the value of
            ' an unusable entry, is also reset to that time. Either way both the docket and the
            ' cell are updated.
            If e.Col = eColumnNameFGCol.DocketDate Then
                Dim dtCurrent = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime()
                If _DateBoxEditor.Value > dtCurrent Then
                    MessageBox.Show($"Future dates may not be entered.{Environment.NewLine}Date changed to {dtCurrent.ToShortDateString()}.", "Future Date Entered", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me._AddNewRow.DocketDate = dtCurrent
                    Me.fgNewDocket.Rows.Item(1).Item(eColumnNameFGCol.DocketDate) = dtCurrent
                ElseIf _DateBoxEditor.Value = Date.MinValue Then
                    'Reset date to current date
                    MessageBox.Show($"The date entered is invalid, it will now be reset to the current date ({dtCurrent.ToShortDateString()}).", "Invalid Date Entered", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me._AddNewRow.DocketDate = dtCurrent
                    Me.fgNewDocket.Rows.Item(1).Item(eColumnNameFGCol.DocketDate) = dtCurrent
                End If
            End If

            ' Prevent the user from clicking outside the entry and
            'having the cursor do nothing visually appearing to them as an error.
            If e.Col = eColumnNameFGCol.DocketText AndAlso Me.DocketTextBox.FinishedEdit Then
                ' When the text box reports a finished edit, the cell is cleared and focus
                ' returned, and nothing is saved.
                e.Cancel = True
                Me.fgNewDocket.Rows.Item(1).Item(eColumnNameFGCol.DocketText) = ""

                'gets the form to acknowledge you can enter a description
                Me.fgNewDocket.Focus()

                Exit Sub
            End If

            ' With free-text dockets disabled, nonblank text without a matched code is rejected.
            ' Blank text passes here but fails the commit check below.
            If Me.DocketTextBox.DocketCodeID = 0 AndAlso Not CourtGlobal.Globals.Settings.AllowFreeTextDockets AndAlso Me.DocketTextBox.Text.Trim.Length > 0 Then
                ' Added "exclamation mark icon" graphic to messagebox for user to see the prompt that they must enter a valid docket code.
                MessageBox.Show("No docket code found.", "Cannot Add Docket", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                e.Cancel = True
                Exit Sub
            End If

            ' The date is re-read from the cell and its time stripped, so a clamped current time
            ' becomes midnight.
            _AddNewRow.DocketDate = CDateFromObj(Me.fgNewDocket.Rows(1).Item(eColumnNameFGCol.DocketDate)).Date

            If Me.CaseDockets.ParentCase IsNot Nothing Then
                _AddNewRow.CaseID = Me.CaseDockets.ParentCase.CaseID
            End If

            ' A docket is committed only from the text column, only if it has never been saved
            ' (CaseDocketID 0 or less), and only with nonblank text.
            If e.Col = eColumnNameFGCol.DocketText AndAlso _AddNewRow.CaseDocketID <= 0 AndAlso FENRIZALib.StringUtils.GetString(Me.fgNewDocket.Rows(1).Item(eColumnNameFGCol.DocketText), "").Trim.Length > 0 Then

                _AddNewRow.DocketCodeID = Me.DocketTextBox.DocketCodeID
                If _AddNewRow.DocketCodeID = 0 Then
                    ' When free text is allowed and no code matched, the free-type code ID is
                    ' used.
                    _AddNewRow.DocketCodeID = CourtGlobal.Globals.DocketCodes.GetFreeTypeID()
                End If

                _AddNewRow.DocketText = FENRIZALib.StringUtils.GetString(Me.fgNewDocket.Rows(1).Item(eColumnNameFGCol.DocketText), "")
                CheckToShowDocketPromptForDocketCodeId(_AddNewRow.DocketCodeID)
                _AddNewRow.DocketSequenceNumber = 0
                CaseDockets.Add(_AddNewRow)


                ' The first save comes before the reference-number and page-count flags are set;
                ' the second save stores them.
                _AddNewRow.Save()

                If _AddNewRow.CanAssignReferenceNumber Then
                    _AddNewRow.AssignReferenceNumber = True
                End If

                If _AddNewRow.CanPromptForExpectedPageCount Then
                    ' The typed page count is converted with CIntFromObj.
                    _AddNewRow.ExpectedImageCount = CIntFromObj(InputBox("# of Pages", "# of Expected Pages"))
                End If
                _AddNewRow.Save()

                If Me._AddNewRow.CanAutoPrintDocketLabel Then
                    ' The label prints only if a query keyed "CaseDocketBarcode" exists, with the
                    ' docket and its case as data items; otherwise nothing happens.
                    Dim cQuery As cQuery = CourtGlobal.Globals.Queries.GetQueryByKey("CaseDocketBarcode")
                    If Not cQuery Is Nothing Then
                        Dim arrItems As New List(Of FENRIZA.SharedRemoting.FENRIZABaseClassItem)
                        arrItems.Add(_AddNewRow.ToBaseItem)
                        arrItems.Add(Me.CaseDockets.ParentCase.ToBaseItem)

                        Printing.Print(cQuery, arrItems.ToArray(), Me.CaseDockets.ParentCase, Nothing, Nothing, "", 1, True, False, False, Nothing)
                        arrItems.Clear()
                    End If
                    cQuery = Nothing
                End If

                'returns date reference for later use
                LastDate = Me._AddNewRow.DocketDate.Date.ToShortDateString()
                _bJustAddedRow = True
                Me.fgNewDocket.SuspendLayout()
                ' Clears cell content from row 1 to the last row across all columns. Layout stays
                ' suspended until the new row is built.
                Me.fgNewDocket.Clear(C1.Win.C1FlexGrid.ClearFlags.Content, 1, 0, Me.fgNewDocket.Rows.Count - 1, Me.fgNewDocket.Cols.Count - 1)
                ' The insert order is read before _AddNewRow is released.
                _AddNewRow.InsertOrder = CaseDockets.GetNextInsertOrder()
                ' From here GetActiveCaseDocket no longer returns the saved docket as the add-new
                ' entry.
                _AddNewRow = Nothing

                CaseDockets.Save()
                'New docket just added. We save everything and try to assign a docket group (if selected).
                'if docket group selected, which is set below, assign docketgroup to docket
                If _DocketTextBox.DocketGroupID > 0 Then
                    ' The selected docket group is added with the date just used for the entry.
                    CaseDockets.AddDocketGroup(Me.CaseDockets.ParentCase.CourtType.DocketGroups.Item(Me._DocketTextBox.DocketGroupID), 1, CDateFromObj(Me.LastDate))

                End If

                'our first setup of InitAddNewRow should occur here.
                Me.InitAddNewRow()
                Me.fgNewDocket.ResumeLayout()
                ' _bJustAddedRow is True only across the clear, save and rebuild steps.
                _bJustAddedRow = False
            End If
        End If
        ' Reached on every path except the three early exits above.
        mbStartEditing = False ' docket textbreak dock, this state needs to be reset.
    End Sub

    ''' <summary>
    ''' Entries are skipped when they fail the disbursement filters, or when a petition filter is
    ''' set (CasePetitionID 0 or above) and the docket has no petition links. A docket the sorter
    ''' already holds is not added again.
    ''' </summary>
    Private Sub AddOrInsertRow(ByVal pCaseDocket As cCaseDocket)

        If (Me.ShowDisburseFundsOnly = True AndAlso Not pCaseDocket.DisburseFunds) OrElse
            (Me.ShowDisburseGarnishmentFundsOnly = True AndAlso Not pCaseDocket.DisburseGarnishmentFunds) Then
            Exit Sub
        End If

        ' Petition Check.
        If CasePetitionID >= 0 Then
            If pCaseDocket.CasePetitionCaseDockets.Count = 0 Then
                Exit Sub
            End If
        End If

        If Not Me.fgDockets.IsDisposed AndAlso Not Me.fgDockets.Disposing AndAlso Not Me.DocketSorter.IndexByCaseDocketID(pCaseDocket.CaseDocketID) >= 0 AndAlso
            Not Me.fgDockets Is Nothing AndAlso Not Me.fgDockets.IsDisposed AndAlso Not Me.fgDockets.Disposing Then

            ' The sorter's returned position is used directly as a grid row index; a position out
            ' of range appends the row instead.
            Dim newRowNull As Integer = Me.DocketSorter.AddCaseDocket(pCaseDocket)

            ' This may be awefully confusing. But the current process looks like this
            pCaseDocket.FGRowCounter = (CaseDockets.Count - newRowNull)

            Dim newRow As C1.Win.C1FlexGrid.Row = Nothing
            If newRowNull >= 0 AndAlso newRowNull <= (Me.fgDockets.Rows.Count - 1) Then
                ' Insert the item.
                newRow = Me.fgDockets.Rows.Insert(newRowNull)
            Else
                newRow = Me.fgDockets.Rows.Add()
            End If

            If Not newRow Is Nothing Then

                newRow.UserData = pCaseDocket
                Me.RefreshRow(newRow.Index, False)
                Me.fgDockets.AutoSizeRow(newRow.Index)

                ' Update the counters.
                For iRow As Integer = newRow.Index To Me.fgDockets.Rows.Fixed Step -1
                    Me.fgDockets.Rows(iRow).Item("Counter") = CaseDockets.Count - (iRow - Me.fgDockets.Rows.Fixed)
                Next

                ' Repaints column 0 from the top down to the new row, where the counters changed.
                Me.fgDockets.Invalidate(0, 0, newRow.Index, 0)
            End If

            Me.mbLoading = False

        End If


    End Sub

    ''' <summary>
    ''' Only saved dockets (ID above 0) get rows. If both case events fire for one docket, the
    ''' sorter check in AddOrInsertRow keeps the row from being added twice.
    ''' </summary>
    Private Sub HandleChildAdded(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.ItemAddedEventArgs) Handles _case.ChildAdded

        If Not Me.fgDockets.IsDisposed AndAlso Not Me.fgDockets.Disposing Then
            If TypeOf (e.ItemAdded) Is cCaseDocket AndAlso e.ItemAdded.ID > 0 Then
                AddOrInsertRow(e.ItemAdded)
                Return
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same filtering as HandleChildAdded, applied when the case reports a newly saved child.
    ''' </summary>
    Private Sub HandleNewChildSaved(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.ItemAddedEventArgs) Handles _case.NewChildSaved

        If Not Me.fgDockets.IsDisposed AndAlso Not Me.fgDockets.Disposing Then
            If TypeOf (e.ItemAdded) Is cCaseDocket AndAlso e.ItemAdded.ID > 0 Then
                AddOrInsertRow(e.ItemAdded)
                Return
            End If
        End If
    End Sub
End Class
