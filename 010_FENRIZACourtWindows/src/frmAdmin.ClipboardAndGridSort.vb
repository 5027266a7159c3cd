' Adds clipboard copy and paste of grid rows, plus custom column sorting, to an admin editor with
' a parent grid fg and a child grid fgChildren. The copy methods build a DataObject holding CSV
' text, a CSV stream, HTML and an AdminClipboardContainer under the custom format
' "FENRIZAAdminFormRow". Paste reads only that container, creates new items through the data
' layer, saves them and rebinds the grids. Sorting depends on form fields shared between handlers:
' mouse clicks record _sortColumn, resize and drag handlers set flags that BeforeSort checks, and
' per-grid fields remember the last column and direction. An _editors list lets one document
' template be opened only once.
Imports System.IO
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business
Imports FENRIZALib.Conversion
Imports C1.Win.C1FlexGrid

Partial Public Class frmAdmin
    Inherits FENRIZA.DradaNo.FENRIZAForm
    Implements ICourtWinForm

    ''' <summary>
    ''' A container is pasted only when its ParentTableName matches the current table; a mismatch
    ''' beeps. A parent container creates a new parent record and then recreates every row of
    ''' ChildDataTable under the new ID. A child container (IsChild) skips parent creation and
    ''' attaches its rows to the currently selected parent.
    ''' </summary>
    Public Sub ClipboardPasteFGRow()
        Dim cdo As DataObject = System.Windows.Forms.Clipboard.GetDataObject()
        If cdo Is Nothing Then
            Exit Sub
        End If
        ' With autoConvert False, only the object stored by the copy methods under this exact
        ' format is returned; anything else gives Nothing and the paste stops.
        Dim oRecord As AdminClipboardContainer = cdo.GetData("FENRIZAAdminFormRow", False)
        If oRecord Is Nothing Then
            Exit Sub
        End If

        If oRecord.ParentTableName <> _sTable Then
            'trying to paste the wrong row type
            Beep()
            Exit Sub

        End If


        Dim item As FENRIZABaseClassItem
        Dim nOldParentID As Int32 = -1
        Dim nOldChildID As Int32 = -1
        ' Rows below Fixed are header rows. When no data row is selected, nOldParentID stays -1,
        ' so a child paste then skips the child block.
        If fg.Row >= fg.Rows.Fixed Then
            nOldParentID = GetCurrentID()
        End If

        ' A child container leaves nOldParentID as the selected row's ID, which becomes the link
        ' value for the pasted rows.
        If Not oRecord.IsChild Then
            'this is a top record, we create it no matter what

            Try
                item = CourtGlobal.DataLayer.CreateClassByTableName(oRecord.ParentTableName, False)

            Catch ex As Exception
                Throw New ApplicationException("Could not Create a New " & oRecord.ParentTableName & " row class item. " & ex.Message, ex)
            End Try

            For Each oColumn As DataColumn In oRecord.ParentDataTable.Columns
                Dim sField As String = oColumn.ColumnName.ToLower
                ' Audit columns and the item's own ID field are not copied, so the new record does
                ' not carry the source's key or audit values. When the data layer returns Nothing,
                ' every column is skipped and nothing is saved.
                If item Is Nothing OrElse sField = "createbyuserid" OrElse sField = "createdate" OrElse sField = "modifydate" OrElse sField = "modifybyuserid" OrElse sField = item.IDFieldName.ToLower Then
                    'not moving this stuff
                Else
                    If item.FieldExists(oColumn.ColumnName) Then
                        ' Only Rows(0) is read, because the copy side imports exactly one row into
                        ' ParentDataTable.
                        item.FieldByName(oColumn.ColumnName) = FENRIZALib.Shared.FilterDBNull(item.FieldByName(oColumn.ColumnName).GetType(), oRecord.ParentDataTable.Rows(0)(oColumn.ColumnName))
                    Else
                        ' A column with no matching field is logged as a warning rather than
                        ' raised, so the fields that do match still get copied.
                        CourtGlobal.LogMessage("On Admin Paste operation of Parent Table for " & oRecord.ToString & " Could not find Field """ & oColumn.ColumnName & """ in object " & item.GetType.Name & " object!", Nothing, TraceEventType.Warning, False)
                    End If
                End If
            Next
            If item IsNot Nothing Then
                item.Save()
                ' The saved record's ID replaces nOldParentID. It becomes both the link value for
                ' the children and the row reselected after the reload.
                nOldParentID = item.ID
                item.Dispose()
            End If
        End If

        ' A parent copy's ChildDataTable is the whole child table that was bound when the row was
        ' copied, so all of those children are duplicated. A child copy's table holds only the one
        ' copied row.
        If nOldParentID > 0 AndAlso oRecord.ChildTableName.Trim <> "" Then

            Try
                For Each oSourceRow As DataRow In oRecord.ChildDataTable.Rows
                    item = CourtGlobal.DataLayer.CreateClassByTableName(oRecord.ChildTableName, False)

                    For Each oColumn As DataColumn In oRecord.ChildDataTable.Columns
                        Dim sField As String = oColumn.ColumnName.ToLower
                        If sField = "createbyuserid" OrElse sField = "createdate" OrElse sField = "modifydate" OrElse sField = "modifybyuserid" OrElse sField = item.IDFieldName.ToLower Then
                            'not moving this stuff
                        Else
                            If item.FieldExists(oColumn.ColumnName) Then
                                item.FieldByName(oColumn.ColumnName) = FENRIZALib.Shared.FilterDBNull(item.FieldByName(oColumn.ColumnName).GetType(), oSourceRow(oColumn.ColumnName))
                            Else
                                CourtGlobal.LogMessage("On Admin Paste operation of Child Table Value for " & oRecord.ToString & " Could not find Field """ & oColumn.ColumnName & """ in object " & item.GetType.Name & " object!", Nothing, TraceEventType.Warning, False)

                            End If
                        End If
                    Next
                    ' The link field is set after the column loop, so it overrides any parent ID
                    ' copied from the source row. For example, a child copied from parent 12 and
                    ' pasted while parent 40 is selected is saved with 40. The copy side fills
                    ' this name from GetParentTableIDFieldName, so the child's link column must
                    ' share that name.
                    item.FieldByName(oRecord.ChildParentLinkFieldName) = nOldParentID
                    item.Save()
                    item.Dispose()
                Next
            Catch ex As Exception
                ' A failure on any child row ends the loop. The error is logged as a warning and
                ' not raised, so the reload below still runs.
                CourtGlobal.Database.RollbackTransNow()
                CourtGlobal.LogMessage("Could not Paste in Child Data for " & oRecord.ToString & ": parentID " & nOldParentID.ToString & "--" & ex.Message, ex, TraceEventType.Warning, False)
            End Try
        End If
        ' Highlights, data and bindings are refreshed before the row search so the new record is
        ' present in fg.
        CourtGlobal.Globals.JudgeDocketHighlights.Refresh()
        GetData()
        BindGrid()
        If nOldParentID <= 0 Then
            Exit Sub
        End If
        ' Column 1 is compared as the row's ID. The first row equal to nOldParentID becomes the
        ' current row.
        For Each r As Row In fg.Rows
            If CIntFromObj(r.Item(1)) = nOldParentID Then
                fg.Row = r.Index
                Exit For
            End If
        Next
        If nOldChildID <= 0 Then
            Exit Sub
        End If
        For Each r As Row In fgChildren.Rows
            If CIntFromObj(r.Item(1)) = nOldChildID Then
                fgChildren.Row = r.Index
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Works only when the selected fg row is bound to a DataRowView; header rows and other
    ''' bindings are ignored. Other programs get plain CSV, a CSV stream and HTML, while this form's
    ''' paste uses the container.
    ''' </summary>
    Public Sub ClipboardCopyFGRow()
        If fg.Row >= fg.Rows.Fixed Then
            If TypeOf fg.Rows(fg.Row).DataSource Is DataRowView Then
                Dim drv As DataRowView = fg.Rows(fg.Row).DataSource
                Dim dr As DataRow = drv.Row
                Dim sData As String = FENRIZA.SharedRemoting.FENRIZADataBase.DataRowToCSV(dr, True, ",", """")
                ' The CSV is encoded with the system default code page. The stream is rewound
                ' before SetData so a reader starts at byte 0.
                Dim ms As MemoryStream = New System.IO.MemoryStream(System.Text.Encoding.Default.GetBytes(sData))
                Dim clipboardData As New DataObject

                clipboardData.SetText(sData)
                ms.Seek(0, SeekOrigin.Begin)

                clipboardData.SetData(DataFormats.CommaSeparatedValue, True, ms)

                Dim oContainer As New AdminClipboardContainer()
                oContainer.ParentTableName = _sTable
                oContainer.ChildTableName = _sChildTable
                oContainer.ChildIDFieldName = GetChildTableIDFieldName()
                oContainer.ChildParentLinkFieldName = GetParentTableIDFieldName()
                Dim oNewDatatable As New DataTable
                ' Clone copies only the schema, and ImportRow adds the selected row, giving the
                ' one-row table that paste reads as Rows(0).
                oNewDatatable = CType(Me.bsAdmin.DataSource, DataSet).Tables(0).Clone()
                oNewDatatable.ImportRow(dr)
                oContainer.ParentDataTable = oNewDatatable
                oContainer.ParentIDFieldName = GetParentTableIDFieldName()
                ' The bound child dataset holds the children loaded for the selected parent. If
                ' bsChildren has no DataSet, ChildDataTable is left unset.
                Dim odsChildData As DataSet = CType(Me.bsChildren.DataSource, DataSet)

                If Not odsChildData Is Nothing Then
                    oContainer.ChildDataTable = odsChildData.Tables(0)
                End If


                ' The HTML SetText follows this call and adds a format without removing the
                ' container or CSV entries.
                clipboardData.SetData("FENRIZAAdminFormRow", False, oContainer)
                clipboardData.SetText(FENRIZA.SharedRemoting.FENRIZADataBase.DataTableToClipboardHTML(oNewDatatable), TextDataFormat.Html)

                ' Passing True asks Windows Forms to keep the data on the clipboard after the
                ' application exits.
                System.Windows.Forms.Clipboard.SetDataObject(clipboardData, True)
                ms.Close()
                ms.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' KeyData holds key and modifiers together, so each Case matches one exact combination.
    ''' Ctrl+V, Ctrl+Shift+C, Ctrl+Shift+Alt+C and F7 are handled; plain Ctrl+C is left to the grid.
    ''' Paste goes through the same method as the parent grid, which decides parent or child from
    ''' the container's IsChild.
    ''' </summary>
    Private Sub fgChildren_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgChildren.KeyDown
        Select Case e.KeyData
            Case Keys.Control Or Keys.V
                ClipboardPasteFGRow()
                e.Handled = True
            Case Keys.Control Or Keys.C Or Keys.Shift
                ClipboardCopyFGChildrenRow()
                e.Handled = True
            Case Keys.Alt Or Keys.Control Or Keys.C Or Keys.Shift

                ClipboardCopyAllChild()
                e.Handled = True
            Case Keys.F7
                ViewAudit(True)

        End Select
    End Sub


    ''' <summary>
    ''' Sends the whole first table of the bound child dataset to the shared CourtGlobal helper,
    ''' rather than a single row.
    ''' </summary>
    Public Sub ClipboardCopyAllChild()
        Dim odsChildData As DataSet = CType(Me.bsChildren.DataSource, DataSet)
        CourtGlobal.CopyDatatabletoClipboard(odsChildData.Tables(0))
    End Sub

    ''' <summary>
    ''' Mirrors ClipboardCopyFGRow, except the selected child row goes into ChildDataTable with
    ''' IsChild True and ParentDataTable is left unset. On paste, the row is attached to whichever
    ''' parent is then selected.
    ''' </summary>
    Public Sub ClipboardCopyFGChildrenRow()
        If fgChildren.Row >= fgChildren.Rows.Fixed Then
            If TypeOf fgChildren.Rows(fgChildren.Row).DataSource Is DataRowView Then
                Dim drv As DataRowView = fgChildren.Rows(fgChildren.Row).DataSource
                Dim dr As DataRow = drv.Row
                Dim sData As String = FENRIZA.SharedRemoting.FENRIZADataBase.DataRowToCSV(dr, True, ",", """")
                Dim ms As MemoryStream = New System.IO.MemoryStream(System.Text.Encoding.Default.GetBytes(sData))
                Dim clipboardData As New DataObject

                clipboardData.SetText(sData)
                ms.Seek(0, SeekOrigin.Begin)

                clipboardData.SetData(DataFormats.CommaSeparatedValue, True, ms)
                Dim oContainer As New AdminClipboardContainer()
                oContainer.ParentTableName = _sTable
                oContainer.ChildTableName = _sChildTable
                oContainer.ChildIDFieldName = GetChildTableIDFieldName()

                oContainer.IsChild = True
                oContainer.ChildParentLinkFieldName = GetParentTableIDFieldName()
                Dim oNewDatatable As New DataTable
                oNewDatatable = CType(Me.bsChildren.DataSource, DataSet).Tables(0).Clone()
                oNewDatatable.ImportRow(dr)
                oContainer.ChildDataTable = oNewDatatable

                oContainer.ParentIDFieldName = GetParentTableIDFieldName()
                clipboardData.SetData("FENRIZAAdminFormRow", False, oContainer)
                clipboardData.SetText(FENRIZA.SharedRemoting.FENRIZADataBase.DataTableToClipboardHTML(oNewDatatable), TextDataFormat.Html)

                System.Windows.Forms.Clipboard.SetDataObject(clipboardData, True)
                ms.Close()
                ms.Dispose()
            End If
        End If
    End Sub

    Private Sub btnMoveLast_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMoveLast.Click

    End Sub


    ''' <summary>
    ''' Opens frmAdminChildLinks for the current parent item, passing the full candidate collection
    ''' and the already linked collection. Queries and fees pick from court types; master funds pick
    ''' from master accounts. Any other table does nothing.
    ''' </summary>
    Private Sub btnChildLinks_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChildLinks.Click
        Select Case _sTable.ToLower
            Case "tblquery"
                Dim oParentItem As FENRIZABaseClassItem
                oParentItem = CourtGlobal.Globals.Queries(GetCurrentID).ToBaseItem
                Dim oAllChildren As IPTGBaseClassCollection
                oAllChildren = CourtGlobal.Globals.CourtTypes.ToIPTGBaseCollection
                Dim oLinkedChildren As IPTGBaseClassCollection
                oLinkedChildren = CourtGlobal.Globals.Queries(GetCurrentID).CourtTypeQueries.ToIPTGBaseCollection
                Using cl As New frmAdminChildLinks(oParentItem, oAllChildren, oLinkedChildren, "CourtType", "CourtTypeID")
                    cl.Text = "Select Associated Court Types"
                    cl.ShowDialog()
                End Using

            Case "tblfee"
                Dim oParentItem As FENRIZABaseClassItem
                oParentItem = CourtGlobal.Globals.Fees(GetCurrentID).ToBaseItem
                Dim oAllChildren As IPTGBaseClassCollection
                oAllChildren = CourtGlobal.Globals.CourtTypes.ToIPTGBaseCollection
                Dim oLinkedChildren As IPTGBaseClassCollection
                oLinkedChildren = CourtGlobal.Globals.Fees(GetCurrentID).CourtTypeFees.ToIPTGBaseCollection
                Using cl As New frmAdminChildLinks(oParentItem, oAllChildren, oLinkedChildren, "CourtType", "CourtTypeID")
                    cl.Text = "Select Associated Court Types"
                    cl.ShowDialog()
                End Using

            Case "tblmasterfund"
                Dim oParentItem As FENRIZABaseClassItem
                oParentItem = CourtGlobal.Globals.MasterFunds(GetCurrentID).ToBaseItem
                Dim oAllChildren As IPTGBaseClassCollection
                oAllChildren = CourtGlobal.Globals.MasterAccounts.ToIPTGBaseCollection
                Dim oLinkedChildren As IPTGBaseClassCollection
                oLinkedChildren = CourtGlobal.Globals.MasterFunds(GetCurrentID).MasterGLs.ToIPTGBaseCollection
                Using cl As New frmAdminChildLinks(oParentItem, oAllChildren, oLinkedChildren, "AccountNumber", "MasterAccountID")
                    cl.Text = "Select Associated Account Numbers"
                    cl.ShowDialog()
                End Using
        End Select

    End Sub

    ''' <summary>
    ''' Stores the clicked column of either grid in the shared _sortColumn. BeforeSort sorts by this
    ''' value rather than by the column in its own event arguments.
    ''' </summary>
    Private Sub fg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgChildren.MouseClick, fg.MouseClick
        Dim oHTI As HitTestInfo
        Dim clickedGrid As C1FlexGrid = CType(sender, C1FlexGrid)
        oHTI = clickedGrid.HitTest()
        _sortColumn = oHTI.Column


    End Sub

    ''' <summary>
    ''' Replaces the grid's built-in sort. It saves pending edits, flips the direction stored for
    ''' this grid and sorts by value or by displayed text. It then restores colours and the filter
    ''' and marks the event handled.
    ''' </summary>
    Private Sub fg_BeforeSort(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.SortColEventArgs) Handles fgChildren.BeforeSort, fg.BeforeSort

        Dim fg As C1FlexGrid = CType(sender, C1FlexGrid)

        'If we have no rows then we don't care
        If fg.Rows.Count = 1 Then
            Exit Sub
        End If
        Dim nColumn As Int32 = _sortColumn
        Dim sFilterDefinition As String = fg.FilterDefinition
        'get values
        Dim bChild As Boolean = fg.Name.ToLower = "fgchildren"


        ' MouseRow 0 is the header row, so a sort raised while the mouse is over a data row is
        ' ignored.
        If fg.MouseRow > 0 Then
            Exit Sub
        End If

        ' _Sorting is set just before this handler's own Sort call and cleared after it, so the
        ' handler does not re-enter while it is sorting.
        If _Sorting Then
            Exit Sub
        End If

        ' The resize and drag handlers set these flags, so a header click used to size or move a
        ' column does not sort.
        If _SizingColumn Then
            Exit Sub
        End If

        If _MovingColumn Then
            Exit Sub
        End If

        If _FilteringColumn Then
            Exit Sub
        End If

        'save data 
        SaveChanges(bsAdmin)
        ' Edits in both grids are saved before rows move, and children are reloaded when the form
        ' has a child table.
        If _sChildTable <> String.Empty Then
            SaveChanges(bsChildren)
            LoadChildren()

        End If

        ' Each grid tracks its own last column and direction. A new column starts from Descending,
        ' which the flip below turns into Ascending. So the first click on column 3 sorts
        ' ascending, the next click on 3 sorts descending, and so on alternately.
        Dim cso As SortFlags = SortFlags.Descending
        If Not bChild Then
            If nColumn <> _LastSortCol Then
                'new column
                _SortOrder = SortFlags.Descending
                cso = SortFlags.Descending
            Else
                'same colum
                cso = _SortOrder
            End If

            _LastSortCol = nColumn
        Else
            If nColumn <> _lastSortColumChild Then
                'new column
                _sortOrderChild = SortFlags.Descending
                cso = SortFlags.Descending
            Else
                'same colum
                cso = _sortOrderChild
            End If
            _lastSortColumChild = nColumn
        End If
        fg.AllowSorting = AllowSortingEnum.SingleColumn
        If cso = SortFlags.Ascending Then
            cso = SortFlags.Descending
        Else
            cso = SortFlags.Ascending
        End If
        If Not bChild Then
            _SortOrder = cso
        Else
            _sortOrderChild = cso
        End If

        ' Int16, Int32 and Decimal columns whose first data row shows text different from its raw
        ' value are sorted by the displayed text. For example, a stored 7 shown as a looked-up
        ' name triggers this. Only row 1 is tested. A column below 1 is not sorted on the simple
        ' path.
        Dim bDoSimple As Boolean = True

        If nColumn >= 1 Then
            Dim sType As String = fg.Cols(nColumn).DataType.ToString
            If sType = "System.Int16" OrElse sType = "System.Int32" OrElse sType = "System.Decimal" Then
                If fg.Rows(1).Item(nColumn).ToString <> fg.GetDataDisplay(1, nColumn).ToString Then
                    bDoSimple = False
                End If
            End If
        End If
        _Sorting = True
        If bDoSimple Then
            If nColumn >= 1 Then
                fg.Cols(nColumn).Sort = cso
                fg.Sort(cso, nColumn)
            End If

        Else

            ' A column named "Sort" must exist in the grid. Display text is copied into it and
            ' that column is sorted. AcceptChanges then marks the dataset rows unchanged, so these
            ' writes, and any other unsaved edits, no longer count as pending changes.
            Dim nIndex As Column = fg.Cols("Sort")
            nIndex.AllowEditing = True
            nIndex.AllowSorting = True
            For n As Int32 = fg.Rows.Fixed To fg.Rows.Count - 1
                fg.SetData(n, nIndex.Index, fg.GetDataDisplay(n, nColumn))

            Next
            Select Case fg.Name.ToLower
                Case "fg"
                    dsAdmin.AcceptChanges()
                Case "fgchildren"
                    dsChildren.AcceptChanges()
            End Select


            fg.Cols(nIndex.Index).Sort = cso
            fg.Sort(cso, nIndex.Index)
        End If

        ' The sort glyph is shown on the clicked column even when the "Sort" column did the
        ' ordering.
        fg.ShowSortAt(cso, nColumn)
        _Sorted = True
        _Sorting = False

        'colors
        Select Case _sTable.ToLower
            Case "tblsetting"
                Me.ApplytblSettingsStyles()
            ' Row order changed, so each row's highlight cell is recoloured from the
            ' JudgeDocketHighlight whose ID is in that row. This always uses the parent grid
            ' Me.fg.
            Case "tbljudgedockethighlight"
                Dim colHighlightColumn As Int32 = Me.fg.Cols("HighlightArgb").Index
                For nRow As Int32 = 1 To Me.fg.Rows.Count - 1
                    Me.SetCellColor(nRow, colHighlightColumn, CourtGlobal.Globals.JudgeDocketHighlights(CInt(Me.fg.Rows(nRow)("JudgeDocketHighlightID"))))
                Next
        End Select

        ' The filter captured before the saves and reload is put back.
        fg.FilterDefinition = sFilterDefinition

        ' Marking the event handled keeps the grid from running its own sort after this one.
        e.Handled = True

    End Sub


    ''' <summary>
    ''' Sets the flag BeforeSort checks so that a resize click does not sort; it is wired to both
    ''' grids.
    ''' </summary>
    Private Sub fg_BeforeResizeColumn(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgChildren.BeforeResizeColumn, fg.BeforeResizeColumn
        _SizingColumn = True
    End Sub

    ''' <summary>
    ''' Only the parent grid sets this flag; fgChildren has no drag handler here.
    ''' </summary>
    Private Sub fg_BeforeDragColumn(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.DragRowColEventArgs) Handles fg.BeforeDragColumn
        _MovingColumn = True

    End Sub

    ''' <summary>
    ''' In tblFieldDefault, double-clicking ValidationConditions or FieldName looks up the default
    ''' by the row's table and field names. It reloads that default and writes the editor's result
    ''' into the cell on OK. If no default is found, nothing happens. In documenttemplate,
    ''' double-clicking the id column opens the template editor.
    ''' </summary>
    Private Sub fg_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles fg.MouseDoubleClick
        If _sTable.ToLower.Trim = "tblfielddefault" Then
            If fg.Cols(fg.Col).Name.ToLower = "validationconditions" OrElse fg.Cols(fg.Col).Name.ToLower = "fieldname" Then
                If fg.Cols.Contains("FieldDefaultID") Then
                    Dim sFieldName As String = CStrFromObj(fg.Rows(fg.Row).Item(fg.Cols("FieldName").Index))
                    Dim sTableName As String = CStrFromObj(fg.Rows(fg.Row).Item(fg.Cols("FieldTableName").Index))
                    Dim oFieldDefault As cFieldDefault
                    oFieldDefault = CourtGlobal.Globals.FieldDefaults_GetByTableNameFieldName(sTableName, sFieldName)
                    If oFieldDefault Is Nothing Then
                        Exit Sub
                    End If
                    oFieldDefault.Load(oFieldDefault.ID)
                    Using frm As New frmValidationEditor(oFieldDefault)
                        If frm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                            fg.Rows(fg.Row).Item("ValidationConditions") = frm.Result
                        End If
                    End Using

                End If
            End If
        End If

        If _sTable.ToLower.Trim = "documenttemplate" Then
            If fg.Cols(fg.Col).Name.ToLower = "id" Then
                EditTemplateButton_Click(sender, e)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Blocks in-cell editing of ValidationConditions so the column changes only through the
    ''' double-click editor.
    ''' </summary>
    Private Sub fg_BeforeEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.BeforeEdit
        If _sTable.ToLower = "tblfielddefault" Then
            If fg.Cols(fg.Col).Name.ToLower = "validationconditions" Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub fg_BeforeFilter(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles fgChildren.BeforeFilter, fg.BeforeFilter
    End Sub

    Private Sub fg_AfterFilter(sender As Object, e As System.EventArgs) Handles fg.AfterFilter
    End Sub

    ''' <summary>
    ''' Releases _passwordEditor when fg is disposed and clears the field so it is not disposed
    ''' twice.
    ''' </summary>
    Private Sub fg_Disposed(sender As Object, e As System.EventArgs) Handles fg.Disposed
        If _passwordEditor IsNot Nothing Then
            _passwordEditor.Dispose()
            _passwordEditor = Nothing
        End If

    End Sub

    ''' <summary>
    ''' If _editors already holds an editor for the row's template Id, that editor is brought
    ''' forward instead of opening a second one. Otherwise the template is loaded and shown
    ''' modelessly. Editor_Closed is attached to FormClosed, and the editor is added to _editors.
    ''' </summary>
    Private Sub EditTemplateButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditTemplateButton.Click
        If fg.Row >= fg.Rows.Fixed Then
            If TypeOf fg.Rows(fg.Row).DataSource Is DataRowView Then
                Dim drv As DataRowView = fg.Rows(fg.Row).DataSource
                Dim nTemplateId As Int32 = Convert.ToInt32(drv("Id"))
                Dim editor As frmWordEditor = _editors.FirstOrDefault(Function(x) x.TemplateId = nTemplateId)
                If editor IsNot Nothing Then
                    editor.BringToFront()
                    Exit Sub
                End If
                Dim template As cDocumentTemplate
                template = New cDocumentTemplate(CourtGlobal.Database, CourtGlobal.Globals)
                template.Load(nTemplateId)
                Dim frme As New frmWordEditor(template)
                AddHandler frme.FormClosed, AddressOf Editor_Closed
                frme.Show()
                _editors.Add(frme)
            End If
        End If
    End Sub

End Class
